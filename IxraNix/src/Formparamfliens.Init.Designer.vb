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
        Me.FrameBCB.SuspendLayout()
        Me.SSPanelAlertesBCB.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.framevidal.SuspendLayout()
        Me.panelintervidal.SuspendLayout()
        Me.SSPanel2.SuspendLayout()
        Me.frameag2035.SuspendLayout()
        Me.framesave.SuspendLayout()
        Me.framesave2.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me.SSPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameBCB
        '
        Me.FrameBCB.Location = New System.Drawing.Point(4, 0)
        Me.FrameBCB.Name = "FrameBCB"
        Me.FrameBCB.Size = New System.Drawing.Size(624, 530)
        Me.FrameBCB.Text = "Banque Claude Bernard (BCB)"
        Me.FrameBCB.Controls.Add(Me.CheckActiverBCB)
        Me.FrameBCB.Controls.Add(Me.Check_eprescription)
        Me.FrameBCB.Controls.Add(Me.Label24)
        Me.FrameBCB.Controls.Add(Me.TextPathBCB)
        Me.FrameBCB.Controls.Add(Me.BTpathBCB)
        Me.FrameBCB.Controls.Add(Me.Label25)
        Me.FrameBCB.Controls.Add(Me.Combo1)
        Me.FrameBCB.Controls.Add(Me.SSPanelAlertesBCB)
        Me.FrameBCB.Controls.Add(Me.Label23)
        '
        'CheckActiverBCB
        '
        Me.CheckActiverBCB.Location = New System.Drawing.Point(8, 20)
        Me.CheckActiverBCB.Name = "CheckActiverBCB"
        Me.CheckActiverBCB.Size = New System.Drawing.Size(300, 20)
        Me.CheckActiverBCB.Text = "Activer le lien avec la BCB"
        '
        'Check_eprescription
        '
        Me.Check_eprescription.Location = New System.Drawing.Point(314, 20)
        Me.Check_eprescription.Name = "Check_eprescription"
        Me.Check_eprescription.Size = New System.Drawing.Size(300, 20)
        Me.Check_eprescription.Text = "Prescription électronique"
        Me.Check_eprescription.Visible = False
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(150, 17)
        Me.Label24.Text = "Dossier de la BCB :"
        '
        'TextPathBCB
        '
        Me.TextPathBCB.Location = New System.Drawing.Point(164, 45)
        Me.TextPathBCB.Name = "TextPathBCB"
        Me.TextPathBCB.Size = New System.Drawing.Size(360, 20)
        '
        'BTpathBCB
        '
        Me.BTpathBCB.Location = New System.Drawing.Point(530, 45)
        Me.BTpathBCB.Name = "BTpathBCB"
        Me.BTpathBCB.Size = New System.Drawing.Size(90, 24)
        Me.BTpathBCB.Text = "Parcourir..."
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(150, 17)
        Me.Label25.Text = "Lettres avant recherche :"
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(164, 74)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(60, 21)
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        '
        'SSPanelAlertesBCB
        '
        Me.SSPanelAlertesBCB.Location = New System.Drawing.Point(8, 100)
        Me.SSPanelAlertesBCB.Name = "SSPanelAlertesBCB"
        Me.SSPanelAlertesBCB.Size = New System.Drawing.Size(608, 338)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Label33)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Label34)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckBoitage)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_0)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckPrixBCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_1)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckPrixBCB_U)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_2)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckSAM)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_3)
        Me.SSPanelAlertesBCB.Controls.Add(Me.LabelSam)
        Me.SSPanelAlertesBCB.Controls.Add(Me.tbSAM)
        Me.SSPanelAlertesBCB.Controls.Add(Me._CheckAlertes_4)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckBoxModePrise)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Check_Ante_BCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckBoxMaxPrise)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Check_ordo_BCB)
        Me.SSPanelAlertesBCB.Controls.Add(Me.CheckBoxCommentaire)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Check_epres_DMP)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Label35)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Check_epres_traces)
        Me.SSPanelAlertesBCB.Controls.Add(Me._picOptions_1)
        Me.SSPanelAlertesBCB.Controls.Add(Me.Check_epres_envoyer)
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(0, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(300, 17)
        Me.Label33.Text = "Affichage des produits :"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(306, 7)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(300, 17)
        Me.Label34.Text = "Alertes désactivées :"
        '
        'CheckBoitage
        '
        Me.CheckBoitage.Location = New System.Drawing.Point(0, 29)
        Me.CheckBoitage.Name = "CheckBoitage"
        Me.CheckBoitage.Size = New System.Drawing.Size(300, 20)
        Me.CheckBoitage.Text = "Afficher le conditionnement"
        '
        '_CheckAlertes_0
        '
        Me._CheckAlertes_0.Location = New System.Drawing.Point(306, 29)
        Me._CheckAlertes_0.Name = "_CheckAlertes_0"
        Me._CheckAlertes_0.Size = New System.Drawing.Size(300, 20)
        Me._CheckAlertes_0.Text = "Interactions"
        '
        'CheckPrixBCB
        '
        Me.CheckPrixBCB.Location = New System.Drawing.Point(0, 54)
        Me.CheckPrixBCB.Name = "CheckPrixBCB"
        Me.CheckPrixBCB.Size = New System.Drawing.Size(300, 20)
        Me.CheckPrixBCB.Text = "Afficher le prix"
        '
        '_CheckAlertes_1
        '
        Me._CheckAlertes_1.Location = New System.Drawing.Point(306, 54)
        Me._CheckAlertes_1.Name = "_CheckAlertes_1"
        Me._CheckAlertes_1.Size = New System.Drawing.Size(300, 20)
        Me._CheckAlertes_1.Text = "Allergies"
        '
        'CheckPrixBCB_U
        '
        Me.CheckPrixBCB_U.Location = New System.Drawing.Point(0, 79)
        Me.CheckPrixBCB_U.Name = "CheckPrixBCB_U"
        Me.CheckPrixBCB_U.Size = New System.Drawing.Size(300, 20)
        Me.CheckPrixBCB_U.Text = "Afficher le prix unitaire"
        '
        '_CheckAlertes_2
        '
        Me._CheckAlertes_2.Location = New System.Drawing.Point(306, 79)
        Me._CheckAlertes_2.Name = "_CheckAlertes_2"
        Me._CheckAlertes_2.Size = New System.Drawing.Size(300, 20)
        Me._CheckAlertes_2.Text = "Contre-indications"
        '
        'CheckSAM
        '
        Me.CheckSAM.Location = New System.Drawing.Point(0, 104)
        Me.CheckSAM.Name = "CheckSAM"
        Me.CheckSAM.Size = New System.Drawing.Size(300, 20)
        Me.CheckSAM.Text = "Afficher les SAM"
        '
        '_CheckAlertes_3
        '
        Me._CheckAlertes_3.Location = New System.Drawing.Point(306, 104)
        Me._CheckAlertes_3.Name = "_CheckAlertes_3"
        Me._CheckAlertes_3.Size = New System.Drawing.Size(300, 20)
        Me._CheckAlertes_3.Text = "Surdosage"
        '
        'LabelSam
        '
        Me.LabelSam.Location = New System.Drawing.Point(0, 132)
        Me.LabelSam.Name = "LabelSam"
        Me.LabelSam.Size = New System.Drawing.Size(100, 17)
        Me.LabelSam.Text = "SAM ignorés :"
        '
        'tbSAM
        '
        Me.tbSAM.Location = New System.Drawing.Point(106, 129)
        Me.tbSAM.Name = "tbSAM"
        Me.tbSAM.Size = New System.Drawing.Size(194, 20)
        '
        '_CheckAlertes_4
        '
        Me._CheckAlertes_4.Location = New System.Drawing.Point(306, 129)
        Me._CheckAlertes_4.Name = "_CheckAlertes_4"
        Me._CheckAlertes_4.Size = New System.Drawing.Size(300, 20)
        Me._CheckAlertes_4.Text = "IPC"
        '
        'CheckBoxModePrise
        '
        Me.CheckBoxModePrise.Location = New System.Drawing.Point(0, 154)
        Me.CheckBoxModePrise.Name = "CheckBoxModePrise"
        Me.CheckBoxModePrise.Size = New System.Drawing.Size(300, 20)
        Me.CheckBoxModePrise.Text = "Cocher le mode de prise"
        '
        'Check_Ante_BCB
        '
        Me.Check_Ante_BCB.Location = New System.Drawing.Point(306, 154)
        Me.Check_Ante_BCB.Name = "Check_Ante_BCB"
        Me.Check_Ante_BCB.Size = New System.Drawing.Size(300, 20)
        Me.Check_Ante_BCB.Text = "Antécédents structurés"
        '
        'CheckBoxMaxPrise
        '
        Me.CheckBoxMaxPrise.Location = New System.Drawing.Point(0, 179)
        Me.CheckBoxMaxPrise.Name = "CheckBoxMaxPrise"
        Me.CheckBoxMaxPrise.Size = New System.Drawing.Size(300, 20)
        Me.CheckBoxMaxPrise.Text = "Cocher la prise maximale"
        '
        'Check_ordo_BCB
        '
        Me.Check_ordo_BCB.Location = New System.Drawing.Point(306, 179)
        Me.Check_ordo_BCB.Name = "Check_ordo_BCB"
        Me.Check_ordo_BCB.Size = New System.Drawing.Size(300, 20)
        Me.Check_ordo_BCB.Text = "Ordonnance structurée"
        '
        'CheckBoxCommentaire
        '
        Me.CheckBoxCommentaire.Location = New System.Drawing.Point(0, 204)
        Me.CheckBoxCommentaire.Name = "CheckBoxCommentaire"
        Me.CheckBoxCommentaire.Size = New System.Drawing.Size(300, 20)
        Me.CheckBoxCommentaire.Text = "Cocher le commentaire"
        '
        'Check_epres_DMP
        '
        Me.Check_epres_DMP.Location = New System.Drawing.Point(306, 204)
        Me.Check_epres_DMP.Name = "Check_epres_DMP"
        Me.Check_epres_DMP.Size = New System.Drawing.Size(300, 20)
        Me.Check_epres_DMP.Text = "E-prescription : copie au DMP"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(0, 232)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(300, 17)
        Me.Label35.Text = "Libellé des produits :"
        '
        'Check_epres_traces
        '
        Me.Check_epres_traces.Location = New System.Drawing.Point(306, 229)
        Me.Check_epres_traces.Name = "Check_epres_traces"
        Me.Check_epres_traces.Size = New System.Drawing.Size(300, 20)
        Me.Check_epres_traces.Text = "E-prescription : garder les traces"
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(0, 254)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Size = New System.Drawing.Size(300, 79)
        Me._picOptions_1.Controls.Add(Me.LBLCOMMEBCB)
        Me._picOptions_1.Controls.Add(Me.LBLCOMMEVIDAL)
        Me._picOptions_1.Controls.Add(Me.LBLPRODUITSEUL)
        '
        'LBLCOMMEBCB
        '
        Me.LBLCOMMEBCB.Location = New System.Drawing.Point(0, 4)
        Me.LBLCOMMEBCB.Name = "LBLCOMMEBCB"
        Me.LBLCOMMEBCB.Size = New System.Drawing.Size(300, 20)
        Me.LBLCOMMEBCB.Text = "Libellé de la BCB"
        '
        'LBLCOMMEVIDAL
        '
        Me.LBLCOMMEVIDAL.Location = New System.Drawing.Point(0, 29)
        Me.LBLCOMMEVIDAL.Name = "LBLCOMMEVIDAL"
        Me.LBLCOMMEVIDAL.Size = New System.Drawing.Size(300, 20)
        Me.LBLCOMMEVIDAL.Text = "Libellé comme Vidal"
        '
        'LBLPRODUITSEUL
        '
        Me.LBLPRODUITSEUL.Location = New System.Drawing.Point(0, 54)
        Me.LBLPRODUITSEUL.Name = "LBLPRODUITSEUL"
        Me.LBLPRODUITSEUL.Size = New System.Drawing.Size(300, 20)
        Me.LBLPRODUITSEUL.Text = "Produit seul"
        '
        'Check_epres_envoyer
        '
        Me.Check_epres_envoyer.Location = New System.Drawing.Point(306, 254)
        Me.Check_epres_envoyer.Name = "Check_epres_envoyer"
        Me.Check_epres_envoyer.Size = New System.Drawing.Size(300, 20)
        Me.Check_epres_envoyer.Text = "E-prescription : envoi automatique"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 446)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(600, 17)
        Me.Label23.Text = "Les réglages prennent effet au prochain démarrage d'IXRANIX."
        '
        'framevidal
        '
        Me.framevidal.Location = New System.Drawing.Point(4, 0)
        Me.framevidal.Name = "framevidal"
        Me.framevidal.Size = New System.Drawing.Size(624, 530)
        Me.framevidal.Text = "Vidal"
        Me.framevidal.Controls.Add(Me.Labelvidal2)
        Me.framevidal.Controls.Add(Me.Labelvidal3)
        Me.framevidal.Controls.Add(Me.panelintervidal)
        Me.framevidal.Controls.Add(Me.SSPanel2)
        '
        'Labelvidal2
        '
        Me.Labelvidal2.Location = New System.Drawing.Point(8, 23)
        Me.Labelvidal2.Name = "Labelvidal2"
        Me.Labelvidal2.Size = New System.Drawing.Size(300, 17)
        Me.Labelvidal2.Text = "Date de validité :"
        '
        'Labelvidal3
        '
        Me.Labelvidal3.Location = New System.Drawing.Point(314, 23)
        Me.Labelvidal3.Name = "Labelvidal3"
        Me.Labelvidal3.Size = New System.Drawing.Size(300, 17)
        Me.Labelvidal3.Text = ""
        '
        'panelintervidal
        '
        Me.panelintervidal.Location = New System.Drawing.Point(8, 45)
        Me.panelintervidal.Name = "panelintervidal"
        Me.panelintervidal.Size = New System.Drawing.Size(608, 238)
        Me.panelintervidal.Controls.Add(Me.CheckActividal)
        Me.panelintervidal.Controls.Add(Me.Checkvidal1)
        Me.panelintervidal.Controls.Add(Me.Labelvidal1)
        Me.panelintervidal.Controls.Add(Me.Optionmanuvidal)
        Me.panelintervidal.Controls.Add(Me.Optionautovidal)
        Me.panelintervidal.Controls.Add(Me.Label5)
        Me.panelintervidal.Controls.Add(Me.Combovidal)
        Me.panelintervidal.Controls.Add(Me.Label14)
        Me.panelintervidal.Controls.Add(Me.Check1)
        Me.panelintervidal.Controls.Add(Me.Check2)
        Me.panelintervidal.Controls.Add(Me.Check3)
        Me.panelintervidal.Controls.Add(Me.Label6)
        Me.panelintervidal.Controls.Add(Me.Text_AdUti)
        Me.panelintervidal.Controls.Add(Me.Command4)
        Me.panelintervidal.Controls.Add(Me.Btpurger)
        Me.panelintervidal.Controls.Add(Me.btsupprimer)
        Me.panelintervidal.Controls.Add(Me.Label15)
        Me.panelintervidal.Controls.Add(Me.Label18)
        '
        'CheckActividal
        '
        Me.CheckActividal.Location = New System.Drawing.Point(0, 4)
        Me.CheckActividal.Name = "CheckActividal"
        Me.CheckActividal.Size = New System.Drawing.Size(300, 20)
        Me.CheckActividal.Text = "Activer le lien avec Vidal"
        '
        'Checkvidal1
        '
        Me.Checkvidal1.Location = New System.Drawing.Point(306, 4)
        Me.Checkvidal1.Name = "Checkvidal1"
        Me.Checkvidal1.Size = New System.Drawing.Size(300, 20)
        Me.Checkvidal1.Text = "Contrôler les codes CIP"
        '
        'Labelvidal1
        '
        Me.Labelvidal1.Location = New System.Drawing.Point(0, 32)
        Me.Labelvidal1.Name = "Labelvidal1"
        Me.Labelvidal1.Size = New System.Drawing.Size(160, 17)
        Me.Labelvidal1.Text = "Contrôle des interactions :"
        '
        'Optionmanuvidal
        '
        Me.Optionmanuvidal.Location = New System.Drawing.Point(166, 29)
        Me.Optionmanuvidal.Name = "Optionmanuvidal"
        Me.Optionmanuvidal.Size = New System.Drawing.Size(140, 20)
        Me.Optionmanuvidal.Text = "À la demande"
        '
        'Optionautovidal
        '
        Me.Optionautovidal.Location = New System.Drawing.Point(312, 29)
        Me.Optionautovidal.Name = "Optionautovidal"
        Me.Optionautovidal.Size = New System.Drawing.Size(140, 20)
        Me.Optionautovidal.Text = "Automatique"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 17)
        Me.Label5.Text = "Seuil d'alerte :"
        '
        'Combovidal
        '
        Me.Combovidal.Location = New System.Drawing.Point(166, 54)
        Me.Combovidal.Name = "Combovidal"
        Me.Combovidal.Size = New System.Drawing.Size(140, 21)
        Me.Combovidal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(0, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(600, 17)
        Me.Label14.Text = "Contre-indications par les codes CIM-10 :"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(0, 105)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(190, 20)
        Me.Check1.Text = "Contrôler"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(196, 105)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(190, 20)
        Me.Check2.Text = "Du profil du patient"
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(392, 105)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(190, 20)
        Me.Check3.Text = "De ses antécédents"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 17)
        Me.Label6.Text = "Adresses utiles :"
        '
        'Text_AdUti
        '
        Me.Text_AdUti.Location = New System.Drawing.Point(166, 130)
        Me.Text_AdUti.Name = "Text_AdUti"
        Me.Text_AdUti.Size = New System.Drawing.Size(330, 20)
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(502, 130)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(90, 24)
        Me.Command4.Text = "Parcourir..."
        '
        'Btpurger
        '
        Me.Btpurger.Location = New System.Drawing.Point(0, 159)
        Me.Btpurger.Name = "Btpurger"
        Me.Btpurger.Size = New System.Drawing.Size(290, 24)
        Me.Btpurger.Text = "Purger la liste des prescriptions"
        '
        'btsupprimer
        '
        Me.btsupprimer.Location = New System.Drawing.Point(296, 159)
        Me.btsupprimer.Name = "btsupprimer"
        Me.btsupprimer.Size = New System.Drawing.Size(290, 24)
        Me.btsupprimer.Text = "Supprimer les codes CIP mémorisés"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(0, 191)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(600, 17)
        Me.Label15.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(0, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(600, 17)
        Me.Label18.Text = ""
        '
        'SSPanel2
        '
        Me.SSPanel2.Location = New System.Drawing.Point(8, 288)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(608, 106)
        Me.SSPanel2.Controls.Add(Me.Label1)
        Me.SSPanel2.Controls.Add(Me.ComboCARvidal)
        Me.SSPanel2.Controls.Add(Me.Label2)
        Me.SSPanel2.Controls.Add(Me.Combotab)
        Me.SSPanel2.Controls.Add(Me.Checkmemovidal)
        Me.SSPanel2.Controls.Add(Me.Checkcloseafter)
        Me.SSPanel2.Controls.Add(Me.Checkdcispe)
        Me.SSPanel2.Controls.Add(Me.CheckBox_init)
        Me.SSPanel2.Controls.Add(Me.Label26)
        Me.SSPanel2.Controls.Add(Me.ComboBox_temps_init)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 17)
        Me.Label1.Text = "Lettres avant recherche :"
        '
        'ComboCARvidal
        '
        Me.ComboCARvidal.Location = New System.Drawing.Point(166, 4)
        Me.ComboCARvidal.Name = "ComboCARvidal"
        Me.ComboCARvidal.Size = New System.Drawing.Size(60, 21)
        Me.ComboCARvidal.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(252, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 17)
        Me.Label2.Text = "Onglet ouvert :"
        '
        'Combotab
        '
        Me.Combotab.Location = New System.Drawing.Point(378, 4)
        Me.Combotab.Name = "Combotab"
        Me.Combotab.Size = New System.Drawing.Size(150, 21)
        '
        'Checkmemovidal
        '
        Me.Checkmemovidal.Location = New System.Drawing.Point(0, 30)
        Me.Checkmemovidal.Name = "Checkmemovidal"
        Me.Checkmemovidal.Size = New System.Drawing.Size(300, 20)
        Me.Checkmemovidal.Text = "Mémoriser le filtre"
        '
        'Checkcloseafter
        '
        Me.Checkcloseafter.Location = New System.Drawing.Point(306, 30)
        Me.Checkcloseafter.Name = "Checkcloseafter"
        Me.Checkcloseafter.Size = New System.Drawing.Size(300, 20)
        Me.Checkcloseafter.Text = "Fermer après la prescription"
        '
        'Checkdcispe
        '
        Me.Checkdcispe.Location = New System.Drawing.Point(0, 55)
        Me.Checkdcispe.Name = "Checkdcispe"
        Me.Checkdcispe.Size = New System.Drawing.Size(300, 20)
        Me.Checkdcispe.Text = "Masquer la DCI des spécialités"
        '
        'CheckBox_init
        '
        Me.CheckBox_init.Location = New System.Drawing.Point(306, 55)
        Me.CheckBox_init.Name = "CheckBox_init"
        Me.CheckBox_init.Size = New System.Drawing.Size(300, 20)
        Me.CheckBox_init.Text = "Message au démarrage"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(0, 83)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(160, 17)
        Me.Label26.Text = "Délai au démarrage :"
        '
        'ComboBox_temps_init
        '
        Me.ComboBox_temps_init.Location = New System.Drawing.Point(166, 80)
        Me.ComboBox_temps_init.Name = "ComboBox_temps_init"
        Me.ComboBox_temps_init.Size = New System.Drawing.Size(60, 21)
        '
        'frameag2035
        '
        Me.frameag2035.Location = New System.Drawing.Point(4, 0)
        Me.frameag2035.Name = "frameag2035"
        Me.frameag2035.Size = New System.Drawing.Size(624, 530)
        Me.frameag2035.Text = "Ag2035"
        Me.frameag2035.Controls.Add(Me.CheckActiver)
        Me.frameag2035.Controls.Add(Me.Checkddeag)
        Me.frameag2035.Controls.Add(Me.Label3)
        Me.frameag2035.Controls.Add(Me.Textbanque)
        Me.frameag2035.Controls.Add(Me.btparcourir1)
        Me.frameag2035.Controls.Add(Me.Label4)
        Me.frameag2035.Controls.Add(Me.Textchemin)
        Me.frameag2035.Controls.Add(Me.btparcourir2)
        Me.frameag2035.Controls.Add(Me.Label8)
        Me.frameag2035.Controls.Add(Me.Textrecette)
        Me.frameag2035.Controls.Add(Me.Command1)
        Me.frameag2035.Controls.Add(Me.Label9)
        Me.frameag2035.Controls.Add(Me.Textsuf)
        Me.frameag2035.Controls.Add(Me.Label17)
        Me.frameag2035.Controls.Add(Me.ref_sufixe)
        Me.frameag2035.Controls.Add(Me.ref_compteur)
        Me.frameag2035.Controls.Add(Me.Label10)
        Me.frameag2035.Controls.Add(Me.Textcptrecette)
        Me.frameag2035.Controls.Add(Me.Label11)
        Me.frameag2035.Controls.Add(Me.Textcptamo)
        Me.frameag2035.Controls.Add(Me.Label16)
        Me.frameag2035.Controls.Add(Me.Textcptmut)
        Me.frameag2035.Controls.Add(Me.Label7)
        Me.frameag2035.Controls.Add(Me.Comboacte2035)
        Me.frameag2035.Controls.Add(Me.btvaleurdef)
        Me.frameag2035.Controls.Add(Me.btvaleurdef7)
        '
        'CheckActiver
        '
        Me.CheckActiver.Location = New System.Drawing.Point(8, 20)
        Me.CheckActiver.Name = "CheckActiver"
        Me.CheckActiver.Size = New System.Drawing.Size(300, 20)
        Me.CheckActiver.Text = "Activer le lien avec Ag2035"
        '
        'Checkddeag
        '
        Me.Checkddeag.Location = New System.Drawing.Point(314, 20)
        Me.Checkddeag.Name = "Checkddeag"
        Me.Checkddeag.Size = New System.Drawing.Size(300, 20)
        Me.Checkddeag.Text = "Lien DDE"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 17)
        Me.Label3.Text = "Base de la banque :"
        '
        'Textbanque
        '
        Me.Textbanque.Location = New System.Drawing.Point(164, 45)
        Me.Textbanque.Name = "Textbanque"
        Me.Textbanque.Size = New System.Drawing.Size(385, 20)
        '
        'btparcourir1
        '
        Me.btparcourir1.Location = New System.Drawing.Point(555, 45)
        Me.btparcourir1.Name = "btparcourir1"
        Me.btparcourir1.Size = New System.Drawing.Size(60, 24)
        Me.btparcourir1.Text = "..."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 17)
        Me.Label4.Text = "Programme Ag2035 :"
        '
        'Textchemin
        '
        Me.Textchemin.Location = New System.Drawing.Point(164, 74)
        Me.Textchemin.Name = "Textchemin"
        Me.Textchemin.Size = New System.Drawing.Size(385, 20)
        '
        'btparcourir2
        '
        Me.btparcourir2.Location = New System.Drawing.Point(555, 74)
        Me.btparcourir2.Name = "btparcourir2"
        Me.btparcourir2.Size = New System.Drawing.Size(60, 24)
        Me.btparcourir2.Text = "..."
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 17)
        Me.Label8.Text = "Fichier des recettes :"
        '
        'Textrecette
        '
        Me.Textrecette.Location = New System.Drawing.Point(164, 103)
        Me.Textrecette.Name = "Textrecette"
        Me.Textrecette.Size = New System.Drawing.Size(385, 20)
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(555, 103)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(60, 24)
        Me.Command1.Text = "Ouvrir"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 17)
        Me.Label9.Text = "Suffixe :"
        '
        'Textsuf
        '
        Me.Textsuf.Location = New System.Drawing.Point(164, 132)
        Me.Textsuf.Name = "Textsuf"
        Me.Textsuf.Size = New System.Drawing.Size(100, 20)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 160)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 17)
        Me.Label17.Text = "Référence des pièces :"
        Me.Label17.Visible = False
        '
        'ref_sufixe
        '
        Me.ref_sufixe.Location = New System.Drawing.Point(164, 157)
        Me.ref_sufixe.Name = "ref_sufixe"
        Me.ref_sufixe.Size = New System.Drawing.Size(60, 20)
        Me.ref_sufixe.Visible = False
        '
        'ref_compteur
        '
        Me.ref_compteur.Location = New System.Drawing.Point(230, 157)
        Me.ref_compteur.Name = "ref_compteur"
        Me.ref_compteur.Size = New System.Drawing.Size(100, 20)
        Me.ref_compteur.Visible = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 185)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 17)
        Me.Label10.Text = "Compte des honoraires :"
        '
        'Textcptrecette
        '
        Me.Textcptrecette.Location = New System.Drawing.Point(164, 182)
        Me.Textcptrecette.Name = "Textcptrecette"
        Me.Textcptrecette.Size = New System.Drawing.Size(100, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 210)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 17)
        Me.Label11.Text = "Compte AMO :"
        '
        'Textcptamo
        '
        Me.Textcptamo.Location = New System.Drawing.Point(164, 207)
        Me.Textcptamo.Name = "Textcptamo"
        Me.Textcptamo.Size = New System.Drawing.Size(100, 20)
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 235)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 17)
        Me.Label16.Text = "Compte mutuelles :"
        '
        'Textcptmut
        '
        Me.Textcptmut.Location = New System.Drawing.Point(164, 232)
        Me.Textcptmut.Name = "Textcptmut"
        Me.Textcptmut.Size = New System.Drawing.Size(100, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 260)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 17)
        Me.Label7.Text = "Libellé des actes :"
        '
        'Comboacte2035
        '
        Me.Comboacte2035.Location = New System.Drawing.Point(164, 257)
        Me.Comboacte2035.Name = "Comboacte2035"
        Me.Comboacte2035.Size = New System.Drawing.Size(200, 21)
        '
        'btvaleurdef
        '
        Me.btvaleurdef.Location = New System.Drawing.Point(8, 283)
        Me.btvaleurdef.Name = "btvaleurdef"
        Me.btvaleurdef.Size = New System.Drawing.Size(290, 24)
        Me.btvaleurdef.Text = "Valeurs par défaut (Ag2035)"
        '
        'btvaleurdef7
        '
        Me.btvaleurdef7.Location = New System.Drawing.Point(304, 283)
        Me.btvaleurdef7.Name = "btvaleurdef7"
        Me.btvaleurdef7.Size = New System.Drawing.Size(290, 24)
        Me.btvaleurdef7.Text = "Valeurs par défaut (Ag2035 v7)"
        '
        'framesave
        '
        Me.framesave.Location = New System.Drawing.Point(4, 0)
        Me.framesave.Name = "framesave"
        Me.framesave.Size = New System.Drawing.Size(624, 530)
        Me.framesave.Text = "Sauvegarde"
        Me.framesave.Controls.Add(Me.Check_save)
        Me.framesave.Controls.Add(Me.Label13)
        Me.framesave.Controls.Add(Me.text_exesave)
        Me.framesave.Controls.Add(Me.Command3)
        Me.framesave.Controls.Add(Me.Label12)
        Me.framesave.Controls.Add(Me.Text_def)
        Me.framesave.Controls.Add(Me.Command_def)
        Me.framesave.Controls.Add(Me.Label19)
        Me.framesave.Controls.Add(Me.Drive_desti)
        Me.framesave.Controls.Add(Me.Label_drive)
        Me.framesave.Controls.Add(Me.Label20)
        Me.framesave.Controls.Add(Me.Text_dest)
        Me.framesave.Controls.Add(Me.Checkz1)
        '
        'Check_save
        '
        Me.Check_save.Location = New System.Drawing.Point(8, 20)
        Me.Check_save.Name = "Check_save"
        Me.Check_save.Size = New System.Drawing.Size(600, 20)
        Me.Check_save.Text = "Proposer la sauvegarde en quittant"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 17)
        Me.Label13.Text = "Programme :"
        '
        'text_exesave
        '
        Me.text_exesave.Location = New System.Drawing.Point(164, 45)
        Me.text_exesave.Name = "text_exesave"
        Me.text_exesave.Size = New System.Drawing.Size(385, 20)
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(555, 45)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(60, 24)
        Me.Command3.Text = "..."
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 77)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 17)
        Me.Label12.Text = "Réglages (.bks) :"
        '
        'Text_def
        '
        Me.Text_def.Location = New System.Drawing.Point(164, 74)
        Me.Text_def.Name = "Text_def"
        Me.Text_def.Size = New System.Drawing.Size(385, 20)
        '
        'Command_def
        '
        Me.Command_def.Location = New System.Drawing.Point(555, 74)
        Me.Command_def.Name = "Command_def"
        Me.Command_def.Size = New System.Drawing.Size(60, 24)
        Me.Command_def.Text = "..."
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 106)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(150, 17)
        Me.Label19.Text = "Unité de destination :"
        '
        'Drive_desti
        '
        Me.Drive_desti.Location = New System.Drawing.Point(164, 103)
        Me.Drive_desti.Name = "Drive_desti"
        Me.Drive_desti.Size = New System.Drawing.Size(120, 21)
        '
        'Label_drive
        '
        Me.Label_drive.Location = New System.Drawing.Point(290, 103)
        Me.Label_drive.Name = "Label_drive"
        Me.Label_drive.Size = New System.Drawing.Size(40, 20)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 132)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(150, 17)
        Me.Label20.Text = "Fichier de destination :"
        '
        'Text_dest
        '
        Me.Text_dest.Location = New System.Drawing.Point(164, 129)
        Me.Text_dest.Name = "Text_dest"
        Me.Text_dest.Size = New System.Drawing.Size(385, 20)
        '
        'Checkz1
        '
        Me.Checkz1.Location = New System.Drawing.Point(8, 154)
        Me.Checkz1.Name = "Checkz1"
        Me.Checkz1.Size = New System.Drawing.Size(600, 20)
        Me.Checkz1.Text = "Compression zip"
        Me.Checkz1.Visible = False
        '
        'framesave2
        '
        Me.framesave2.Location = New System.Drawing.Point(4, 0)
        Me.framesave2.Name = "framesave2"
        Me.framesave2.Size = New System.Drawing.Size(624, 530)
        Me.framesave2.Text = "Sauvegarde"
        Me.framesave2.Controls.Add(Me.Check_save2)
        Me.framesave2.Controls.Add(Me.Label21)
        Me.framesave2.Controls.Add(Me.text_exesave2)
        Me.framesave2.Controls.Add(Me.Command2)
        Me.framesave2.Controls.Add(Me._picOptions_2)
        Me.framesave2.Controls.Add(Me.Label22)
        Me.framesave2.Controls.Add(Me.Text_def2)
        Me.framesave2.Controls.Add(Me.Command_def1)
        Me.framesave2.Controls.Add(Me.Command_def2)
        Me.framesave2.Controls.Add(Me.Label27)
        Me.framesave2.Controls.Add(Me.Text_def3)
        Me.framesave2.Controls.Add(Me.Command5)
        Me.framesave2.Controls.Add(Me.Label28)
        Me.framesave2.Controls.Add(Me.Combo_Copies)
        Me.framesave2.Controls.Add(Me.Label29)
        Me.framesave2.Controls.Add(Me.Drive_desti2)
        Me.framesave2.Controls.Add(Me.Label_drive2)
        Me.framesave2.Controls.Add(Me.Text_dest2)
        Me.framesave2.Controls.Add(Me.Check4)
        Me.framesave2.Controls.Add(Me.Command_option)
        '
        'Check_save2
        '
        Me.Check_save2.Location = New System.Drawing.Point(8, 20)
        Me.Check_save2.Name = "Check_save2"
        Me.Check_save2.Size = New System.Drawing.Size(600, 20)
        Me.Check_save2.Text = "Proposer la sauvegarde en quittant"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(150, 17)
        Me.Label21.Text = "Programme :"
        '
        'text_exesave2
        '
        Me.text_exesave2.Location = New System.Drawing.Point(164, 45)
        Me.text_exesave2.Name = "text_exesave2"
        Me.text_exesave2.Size = New System.Drawing.Size(385, 20)
        '
        'Command2
        '
        Me.Command2.Location = New System.Drawing.Point(555, 45)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(60, 24)
        Me.Command2.Text = "..."
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(8, 74)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(600, 29)
        Me._picOptions_2.Controls.Add(Me._OptionComp_0)
        Me._picOptions_2.Controls.Add(Me._OptionComp_1)
        '
        '_OptionComp_0
        '
        Me._OptionComp_0.Location = New System.Drawing.Point(0, 4)
        Me._OptionComp_0.Name = "_OptionComp_0"
        Me._OptionComp_0.Size = New System.Drawing.Size(290, 20)
        Me._OptionComp_0.Text = "Sauvegarde compressée"
        '
        '_OptionComp_1
        '
        Me._OptionComp_1.Location = New System.Drawing.Point(296, 4)
        Me._OptionComp_1.Name = "_OptionComp_1"
        Me._OptionComp_1.Size = New System.Drawing.Size(290, 20)
        Me._OptionComp_1.Text = "Copie sans compression"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(150, 17)
        Me.Label22.Text = "À sauvegarder :"
        '
        'Text_def2
        '
        Me.Text_def2.Location = New System.Drawing.Point(164, 108)
        Me.Text_def2.Name = "Text_def2"
        Me.Text_def2.Size = New System.Drawing.Size(320, 20)
        '
        'Command_def1
        '
        Me.Command_def1.Location = New System.Drawing.Point(490, 108)
        Me.Command_def1.Name = "Command_def1"
        Me.Command_def1.Size = New System.Drawing.Size(60, 24)
        Me.Command_def1.Text = "Fichier"
        '
        'Command_def2
        '
        Me.Command_def2.Location = New System.Drawing.Point(556, 108)
        Me.Command_def2.Name = "Command_def2"
        Me.Command_def2.Size = New System.Drawing.Size(60, 24)
        Me.Command_def2.Text = "Dossier"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 140)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(150, 17)
        Me.Label27.Text = "Dossiers exclus :"
        '
        'Text_def3
        '
        Me.Text_def3.Location = New System.Drawing.Point(164, 137)
        Me.Text_def3.Name = "Text_def3"
        Me.Text_def3.Size = New System.Drawing.Size(385, 20)
        '
        'Command5
        '
        Me.Command5.Location = New System.Drawing.Point(555, 137)
        Me.Command5.Name = "Command5"
        Me.Command5.Size = New System.Drawing.Size(60, 24)
        Me.Command5.Text = "..."
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 169)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(150, 17)
        Me.Label28.Text = "Nombre de versions :"
        '
        'Combo_Copies
        '
        Me.Combo_Copies.Location = New System.Drawing.Point(164, 166)
        Me.Combo_Copies.Name = "Combo_Copies"
        Me.Combo_Copies.Size = New System.Drawing.Size(60, 21)
        Me.Combo_Copies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Copies.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 195)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(150, 17)
        Me.Label29.Text = "Destination :"
        '
        'Drive_desti2
        '
        Me.Drive_desti2.Location = New System.Drawing.Point(164, 192)
        Me.Drive_desti2.Name = "Drive_desti2"
        Me.Drive_desti2.Size = New System.Drawing.Size(120, 21)
        '
        'Label_drive2
        '
        Me.Label_drive2.Location = New System.Drawing.Point(290, 192)
        Me.Label_drive2.Name = "Label_drive2"
        Me.Label_drive2.Size = New System.Drawing.Size(40, 20)
        '
        'Text_dest2
        '
        Me.Text_dest2.Location = New System.Drawing.Point(336, 192)
        Me.Text_dest2.Name = "Text_dest2"
        Me.Text_dest2.Size = New System.Drawing.Size(210, 20)
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(8, 218)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(290, 20)
        Me.Check4.Text = "Journal de la sauvegarde"
        '
        'Command_option
        '
        Me.Command_option.Location = New System.Drawing.Point(304, 218)
        Me.Command_option.Name = "Command_option"
        Me.Command_option.Size = New System.Drawing.Size(290, 24)
        Me.Command_option.Text = "Options de la copie..."
        '
        'SSPanel4
        '
        Me.SSPanel4.Location = New System.Drawing.Point(4, 536)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(624, 33)
        Me.SSPanel4.Controls.Add(Me.cmdOK)
        Me.SSPanel4.Controls.Add(Me.cmdCancel)
        Me.SSPanel4.Controls.Add(Me.cmdApply)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(370, 4)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(456, 4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.Text = "Annuler"
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(542, 4)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(80, 24)
        Me.cmdApply.Text = "Appliquer"
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Visible = False
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Visible = False
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Visible = False
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Visible = False
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Visible = False
        Me.Panel_libelle.Name = "Panel_libelle"
        Me.Panel_libelle.Visible = False
        Me.Image1.Name = "Image1"
        Me.Image1.Visible = False
        Me.Image2.Name = "Image2"
        Me.Image2.Visible = False
        Me.Image3.Name = "Image3"
        Me.Image3.Visible = False
        Me.Image4.Name = "Image4"
        Me.Image4.Visible = False
        Me.Image5.Name = "Image5"
        Me.Image5.Visible = False
        Me.Label30.Name = "Label30"
        Me.Label30.Visible = False
        Me.Label31.Name = "Label31"
        Me.Label31.Visible = False
        Me.Label32.Name = "Label32"
        Me.Label32.Visible = False
        Me.Alertes.Name = "Alertes"
        Me.Alertes.Visible = False
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Visible = False
        Me._StatusBar1_Panel1.Name = "_StatusBar1_Panel1"
        Me._StatusBar1_Panel1.Visible = False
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
        'form
        '
        Me.ClientSize = New System.Drawing.Size(632, 574)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Formparamfliens"
        Me.Controls.Add(Me.FrameBCB)
        Me.Controls.Add(Me.framevidal)
        Me.Controls.Add(Me.frameag2035)
        Me.Controls.Add(Me.framesave)
        Me.Controls.Add(Me.framesave2)
        Me.Controls.Add(Me.SSPanel4)
        Me.SSPanel4.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me.framesave2.ResumeLayout(False)
        Me.framesave.ResumeLayout(False)
        Me.frameag2035.ResumeLayout(False)
        Me.SSPanel2.ResumeLayout(False)
        Me.panelintervidal.ResumeLayout(False)
        Me.framevidal.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.SSPanelAlertesBCB.ResumeLayout(False)
        Me.FrameBCB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
