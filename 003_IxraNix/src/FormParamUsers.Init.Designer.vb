Partial Class FormParamUsers

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btpar = New System.Windows.Forms.Button()
        Me.bt_ini = New System.Windows.Forms.Button()
        Me.Text_RPPS = New System.Windows.Forms.TextBox()
        Me.Text_nom = New System.Windows.Forms.TextBox()
        Me.Text_user = New System.Windows.Forms.TextBox()
        Me.bt_combo_ini = New System.Windows.Forms.Button()
        Me.bt_cps = New System.Windows.Forms.Button()
        Me.Combo_ini = New System.Windows.Forms.ComboBox()
        Me.Check_mod = New System.Windows.Forms.CheckBox()
        Me.Check_comp = New System.Windows.Forms.CheckBox()
        Me._Option_mod_1 = New System.Windows.Forms.RadioButton()
        Me._Option_mod_0 = New System.Windows.Forms.RadioButton()
        Me.SSPanel2 = New System.Windows.Forms.Panel()
        Me._Option_comp_0 = New System.Windows.Forms.RadioButton()
        Me._Option_comp_1 = New System.Windows.Forms.RadioButton()
        Me.SSPanel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New Label()
        Me.Label9 = New Label()
        Me.Frame_option = New GroupBox()
        Me._SSCommand1_2 = New Button()
        Me._SSCommand1_1 = New Button()
        Me.TreeView1 = New TreeView()
        Me.Text_ident = New TextBox()
        Me.btOK = New Button()
        Me.fraSample4 = New GroupBox()
        Me._picOptions_3 = New Panel()
        Me._picOptions_2 = New Panel()
        Me._picOptions_1 = New Panel()
        Me.ListView1 = New ListView()
        Me._SSCommand1_4 = New Button()
        Me._SSCommand1_3 = New Button()
        Me.Text_ini = New TextBox()
        Me.Text_prenom = New TextBox()
        Me.Label17 = New Label()
        Me.Labelini2 = New Label()
        Me.Label15 = New Label()
        Me.Label13 = New Label()
        Me.Label12 = New Label()
        Me.Label7 = New Label()
        Me.Label6 = New Label()
        Me.Label5 = New Label()
        Me.Label_ident = New Label()
        Me.Label4 = New Label()
        Me.Label8 = New Label()
        Me.Labelini = New Label()
        Me.Label10 = New Label()
        Me.Label11 = New Label()
        Me.Label14 = New Label()
        Me.Label2 = New Label()
        Me.SSCommand1 = New Button()
        Me._SSCommand1_0 = New System.Windows.Forms.Button()
        Me.Text_AM = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Text_spe = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me._Option_barre_0 = New System.Windows.Forms.RadioButton()
        Me._Option_barre_1 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.IxranixcDataSet1 = New ixranixcDataSet()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.Option_comp = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Option_mod = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.SSPanel2.SuspendLayout()
        Me.SSPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Frame_option.SuspendLayout()
        Me.fraSample4.SuspendLayout()
        Me._picOptions_3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btpar
        '
        Me.btpar.Location = New System.Drawing.Point(6, 4)
        Me.btpar.Name = "btpar"
        Me.btpar.Size = New System.Drawing.Size(110, 25)
        Me.btpar.Text = "btpar"
        '
        'bt_ini
        '
        Me.bt_ini.Location = New System.Drawing.Point(6, 33)
        Me.bt_ini.Name = "bt_ini"
        Me.bt_ini.Size = New System.Drawing.Size(110, 25)
        Me.bt_ini.Text = "bt_ini"
        '
        'Text_RPPS
        '
        Me.Text_RPPS.Location = New System.Drawing.Point(6, 62)
        Me.Text_RPPS.Name = "Text_RPPS"
        Me.Text_RPPS.Size = New System.Drawing.Size(170, 20)
        '
        'Text_nom
        '
        Me.Text_nom.Location = New System.Drawing.Point(6, 86)
        Me.Text_nom.Name = "Text_nom"
        Me.Text_nom.Size = New System.Drawing.Size(170, 20)
        '
        'Text_user
        '
        Me.Text_user.Location = New System.Drawing.Point(6, 110)
        Me.Text_user.Name = "Text_user"
        Me.Text_user.Size = New System.Drawing.Size(170, 20)
        '
        'bt_combo_ini
        '
        Me.bt_combo_ini.Location = New System.Drawing.Point(6, 134)
        Me.bt_combo_ini.Name = "bt_combo_ini"
        Me.bt_combo_ini.Size = New System.Drawing.Size(110, 25)
        Me.bt_combo_ini.Text = "bt_combo_ini"
        '
        'bt_cps
        '
        Me.bt_cps.Location = New System.Drawing.Point(6, 163)
        Me.bt_cps.Name = "bt_cps"
        Me.bt_cps.Size = New System.Drawing.Size(110, 25)
        Me.bt_cps.Text = "bt_cps"
        '
        'Combo_ini
        '
        Me.Combo_ini.Location = New System.Drawing.Point(6, 192)
        Me.Combo_ini.Name = "Combo_ini"
        Me.Combo_ini.Size = New System.Drawing.Size(170, 21)
        '
        'Check_mod
        '
        Me.Check_mod.Location = New System.Drawing.Point(6, 217)
        Me.Check_mod.Name = "Check_mod"
        Me.Check_mod.Size = New System.Drawing.Size(230, 20)
        Me.Check_mod.Text = "Check_mod"
        '
        'Check_comp
        '
        Me.Check_comp.Location = New System.Drawing.Point(6, 241)
        Me.Check_comp.Name = "Check_comp"
        Me.Check_comp.Size = New System.Drawing.Size(230, 20)
        Me.Check_comp.Text = "Check_comp"
        '
        '_Option_mod_1
        '
        Me._Option_mod_1.Location = New System.Drawing.Point(6, 265)
        Me._Option_mod_1.Name = "_Option_mod_1"
        Me._Option_mod_1.Size = New System.Drawing.Size(210, 20)
        Me._Option_mod_1.Text = "Option_mod_1"
        '
        '_Option_mod_0
        '
        Me._Option_mod_0.Location = New System.Drawing.Point(6, 289)
        Me._Option_mod_0.Name = "_Option_mod_0"
        Me._Option_mod_0.Size = New System.Drawing.Size(210, 20)
        Me._Option_mod_0.Text = "Option_mod_0"
        '
        'SSPanel2
        '
        Me.SSPanel2.Controls.Add(Me.btpar)
        Me.SSPanel2.Controls.Add(Me.bt_ini)
        Me.SSPanel2.Controls.Add(Me.Text_RPPS)
        Me.SSPanel2.Controls.Add(Me.Text_nom)
        Me.SSPanel2.Controls.Add(Me.Text_user)
        Me.SSPanel2.Controls.Add(Me.bt_combo_ini)
        Me.SSPanel2.Controls.Add(Me.bt_cps)
        Me.SSPanel2.Controls.Add(Me.Combo_ini)
        Me.SSPanel2.Controls.Add(Me.Check_mod)
        Me.SSPanel2.Controls.Add(Me.Check_comp)
        Me.SSPanel2.Controls.Add(Me._Option_mod_1)
        Me.SSPanel2.Controls.Add(Me._Option_mod_0)
        Me.SSPanel2.Location = New System.Drawing.Point(8, 8)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(244, 319)
        '
        '_Option_comp_0
        '
        Me._Option_comp_0.Location = New System.Drawing.Point(6, 4)
        Me._Option_comp_0.Name = "_Option_comp_0"
        Me._Option_comp_0.Size = New System.Drawing.Size(210, 20)
        Me._Option_comp_0.Text = "Option_comp_0"
        '
        '_Option_comp_1
        '
        Me._Option_comp_1.Location = New System.Drawing.Point(6, 28)
        Me._Option_comp_1.Name = "_Option_comp_1"
        Me._Option_comp_1.Size = New System.Drawing.Size(210, 20)
        Me._Option_comp_1.Text = "Option_comp_1"
        '
        'SSPanel3
        '
        Me.SSPanel3.Controls.Add(Me._Option_comp_0)
        Me.SSPanel3.Controls.Add(Me._Option_comp_1)
        Me.SSPanel3.Location = New System.Drawing.Point(8, 331)
        Me.SSPanel3.Name = "SSPanel3"
        Me.SSPanel3.Size = New System.Drawing.Size(224, 58)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(8, 393)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 60)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.Text = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 17)
        Me.Label1.Text = "Label1"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 62)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(170, 17)
        Me.Label20.Text = "Label20"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 83)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 17)
        Me.Label16.Text = "Label16"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 17)
        Me.Label9.Text = "Label9"
        '
        'Frame_option
        '
        Me.Frame_option.Controls.Add(Me.Label3)
        Me.Frame_option.Controls.Add(Me.Label1)
        Me.Frame_option.Controls.Add(Me.Label20)
        Me.Frame_option.Controls.Add(Me.Label16)
        Me.Frame_option.Controls.Add(Me.Label9)
        Me.Frame_option.Location = New System.Drawing.Point(260, 8)
        Me.Frame_option.Name = "Frame_option"
        Me.Frame_option.Size = New System.Drawing.Size(184, 131)
        Me.Frame_option.Text = "Frame_option"
        '
        '_SSCommand1_2
        '
        Me._SSCommand1_2.Location = New System.Drawing.Point(6, 20)
        Me._SSCommand1_2.Name = "_SSCommand1_2"
        Me._SSCommand1_2.Size = New System.Drawing.Size(110, 25)
        Me._SSCommand1_2.Text = "SSCommand1_2"
        '
        '_SSCommand1_1
        '
        Me._SSCommand1_1.Location = New System.Drawing.Point(6, 49)
        Me._SSCommand1_1.Name = "_SSCommand1_1"
        Me._SSCommand1_1.Size = New System.Drawing.Size(110, 25)
        Me._SSCommand1_1.Text = "SSCommand1_1"
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(6, 78)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(220, 150)
        '
        'Text_ident
        '
        Me.Text_ident.Location = New System.Drawing.Point(6, 232)
        Me.Text_ident.Name = "Text_ident"
        Me.Text_ident.Size = New System.Drawing.Size(170, 20)
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(6, 256)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(110, 25)
        Me.btOK.Text = "btOK"
        '
        'fraSample4
        '
        Me.fraSample4.Controls.Add(Me._SSCommand1_2)
        Me.fraSample4.Controls.Add(Me._SSCommand1_1)
        Me.fraSample4.Controls.Add(Me.TreeView1)
        Me.fraSample4.Controls.Add(Me.Text_ident)
        Me.fraSample4.Controls.Add(Me.btOK)
        Me.fraSample4.Location = New System.Drawing.Point(260, 143)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Size = New System.Drawing.Size(234, 291)
        Me.fraSample4.Text = "fraSample4"
        '
        '_picOptions_3
        '
        Me._picOptions_3.Location = New System.Drawing.Point(260, 438)
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Size = New System.Drawing.Size(200, 60)
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(502, 8)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(200, 60)
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(502, 72)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Size = New System.Drawing.Size(200, 60)
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(6, 4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(320, 150)
        '
        '_SSCommand1_4
        '
        Me._SSCommand1_4.Location = New System.Drawing.Point(6, 158)
        Me._SSCommand1_4.Name = "_SSCommand1_4"
        Me._SSCommand1_4.Size = New System.Drawing.Size(110, 25)
        Me._SSCommand1_4.Text = "SSCommand1_4"
        '
        '_SSCommand1_3
        '
        Me._SSCommand1_3.Location = New System.Drawing.Point(6, 187)
        Me._SSCommand1_3.Name = "_SSCommand1_3"
        Me._SSCommand1_3.Size = New System.Drawing.Size(110, 25)
        Me._SSCommand1_3.Text = "SSCommand1_3"
        '
        'Text_ini
        '
        Me.Text_ini.Location = New System.Drawing.Point(6, 216)
        Me.Text_ini.Name = "Text_ini"
        Me.Text_ini.Size = New System.Drawing.Size(170, 20)
        '
        'Text_prenom
        '
        Me.Text_prenom.Location = New System.Drawing.Point(6, 240)
        Me.Text_prenom.Name = "Text_prenom"
        Me.Text_prenom.Size = New System.Drawing.Size(170, 20)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 264)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 17)
        Me.Label17.Text = "Label17"
        '
        'Labelini2
        '
        Me.Labelini2.Location = New System.Drawing.Point(6, 285)
        Me.Labelini2.Name = "Labelini2"
        Me.Labelini2.Size = New System.Drawing.Size(170, 17)
        Me.Labelini2.Text = "Labelini2"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 306)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(170, 17)
        Me.Label15.Text = "Label15"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 327)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 17)
        Me.Label13.Text = "Label13"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 17)
        Me.Label12.Text = "Label12"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 369)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 17)
        Me.Label7.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 390)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 17)
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 411)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 17)
        Me.Label5.Text = "Label5"
        '
        'Label_ident
        '
        Me.Label_ident.Location = New System.Drawing.Point(334, 4)
        Me.Label_ident.Name = "Label_ident"
        Me.Label_ident.Size = New System.Drawing.Size(170, 17)
        Me.Label_ident.Text = "Label_ident"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(334, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.Text = "Label4"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(334, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 17)
        Me.Label8.Text = "Label8"
        '
        'Labelini
        '
        Me.Labelini.Location = New System.Drawing.Point(334, 67)
        Me.Labelini.Name = "Labelini"
        Me.Labelini.Size = New System.Drawing.Size(170, 17)
        Me.Labelini.Text = "Labelini"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(334, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Label10"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(334, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.Text = "Label11"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(334, 130)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 17)
        Me.Label14.Text = "Label14"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(334, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 17)
        Me.Label2.Text = "Label2"
        '
        'SSCommand1
        '
        Me.SSCommand1.Location = New System.Drawing.Point(334, 172)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand1.Text = "SSCommand1"
        '
        '_SSCommand1_0
        '
        Me._SSCommand1_0.Location = New System.Drawing.Point(334, 201)
        Me._SSCommand1_0.Name = "_SSCommand1_0"
        Me._SSCommand1_0.Size = New System.Drawing.Size(110, 25)
        Me._SSCommand1_0.Text = "SSCommand1_0"
        '
        'Text_AM
        '
        Me.Text_AM.Location = New System.Drawing.Point(334, 230)
        Me.Text_AM.Name = "Text_AM"
        Me.Text_AM.Size = New System.Drawing.Size(170, 20)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(334, 254)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 17)
        Me.Label18.Text = "Label18"
        '
        'Text_spe
        '
        Me.Text_spe.Location = New System.Drawing.Point(334, 275)
        Me.Text_spe.Name = "Text_spe"
        Me.Text_spe.Size = New System.Drawing.Size(170, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(334, 299)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 17)
        Me.Label19.Text = "Label19"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ListView1)
        Me.Panel2.Controls.Add(Me._SSCommand1_4)
        Me.Panel2.Controls.Add(Me._SSCommand1_3)
        Me.Panel2.Controls.Add(Me.Text_ini)
        Me.Panel2.Controls.Add(Me.Text_prenom)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Labelini2)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label_ident)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Labelini)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.SSCommand1)
        Me.Panel2.Controls.Add(Me._SSCommand1_0)
        Me.Panel2.Controls.Add(Me.Text_AM)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Text_spe)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Location = New System.Drawing.Point(710, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(512, 438)
        '
        '_Option_barre_0
        '
        Me._Option_barre_0.Location = New System.Drawing.Point(710, 450)
        Me._Option_barre_0.Name = "_Option_barre_0"
        Me._Option_barre_0.Size = New System.Drawing.Size(210, 20)
        Me._Option_barre_0.Text = "Option_barre_0"
        '
        '_Option_barre_1
        '
        Me._Option_barre_1.Location = New System.Drawing.Point(710, 474)
        Me._Option_barre_1.Name = "_Option_barre_1"
        Me._Option_barre_1.Size = New System.Drawing.Size(210, 20)
        Me._Option_barre_1.Text = "Option_barre_1"
        Me.Option_comp.SetIndex(Me._Option_comp_0, CType(0, Short))
        Me.Option_comp.SetIndex(Me._Option_comp_1, CType(1, Short))
        Me.Option_mod.SetIndex(Me._Option_mod_0, CType(0, Short))
        Me.Option_mod.SetIndex(Me._Option_mod_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
        Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
        Me._SSCommand1_0.Text = "&Nouveau"
        Me._SSCommand1_1.Text = "&Enregistrer"
        Me._SSCommand1_2.Text = "&Supprimer"
        Me._SSCommand1_3.Text = "&Annuler"
        Me._SSCommand1_4.Text = "&Modifier"
        Me.btOK.Text = "&Fermer"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        Me.ListView1.Columns.Add("Utilisateur", 160)
        Me.ListView1.Columns.Add("N°", 40)
        Me.Combo_ini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TreeView1.ImageList = Me.ImageList2
        ' The rights tree stops above the Fermer button (btOK, at 6,256 in the same frame).
        Me.TreeView1.Size = New System.Drawing.Size(220, 170)
        '
        'FormParamUsers
        '
        Me.ClientSize = New System.Drawing.Size(1230, 510)
        Me.Controls.Add(Me.SSPanel2)
        Me.Controls.Add(Me.SSPanel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Frame_option)
        Me.Controls.Add(Me.fraSample4)
        Me.Controls.Add(Me._picOptions_3)
        Me.Controls.Add(Me._picOptions_2)
        Me.Controls.Add(Me._picOptions_1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me._Option_barre_0)
        Me.Controls.Add(Me._Option_barre_1)
        Me.Name = "FormParamUsers"
        Me.Panel2.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me._picOptions_3.ResumeLayout(False)
        Me.fraSample4.ResumeLayout(False)
        Me.Frame_option.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SSPanel3.ResumeLayout(False)
        Me.SSPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
