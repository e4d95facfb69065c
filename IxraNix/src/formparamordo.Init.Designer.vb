Partial Class formparamordo

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    Friend WithEvents lblOrdoBizone As System.Windows.Forms.Label
    Friend WithEvents lblOrdoSimple As System.Windows.Forms.Label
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LabelZone = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Check_Tmois = New System.Windows.Forms.CheckBox()
        Me.Combo_Tmois = New System.Windows.Forms.ComboBox()
        Me.Check12 = New System.Windows.Forms.CheckBox()
        Me.Check_mois = New System.Windows.Forms.CheckBox()
        Me.Combo_mois = New System.Windows.Forms.ComboBox()
        Me.Check6 = New System.Windows.Forms.CheckBox()
        Me.SSPanel7 = New System.Windows.Forms.Button()
        Me.Checkimp = New System.Windows.Forms.CheckBox()
        Me._Checkformat_2 = New System.Windows.Forms.CheckBox()
        Me._Checkformat_1 = New System.Windows.Forms.CheckBox()
        Me._Checkformat_0 = New System.Windows.Forms.CheckBox()
        Me._RichTextBox_1 = New System.Windows.Forms.RichTextBox()
        Me._RichTextBox_0 = New System.Windows.Forms.RichTextBox()
        Me._RichTextBox_2 = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SSFrame1 = New System.Windows.Forms.GroupBox()
        Me.nposo = New System.Windows.Forms.TextBox()
        Me.checkposoauto = New System.Windows.Forms.CheckBox()
        Me.para = New System.Windows.Forms.Label()
        Me.frame3 = New System.Windows.Forms.GroupBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.Text9 = New System.Windows.Forms.TextBox()
        Me.Text14 = New System.Windows.Forms.TextBox()
        Me.Command17 = New System.Windows.Forms.Button()
        Me.Text29 = New System.Windows.Forms.TextBox()
        Me.Text42 = New System.Windows.Forms.TextBox()
        Me.Check19 = New System.Windows.Forms.CheckBox()
        Me.Check20 = New System.Windows.Forms.CheckBox()
        Me.Checksautposo = New System.Windows.Forms.CheckBox()
        Me.CheckTcomp = New System.Windows.Forms.CheckBox()
        Me.ComboZone = New System.Windows.Forms.ComboBox()
        Me.Comboresume = New System.Windows.Forms.ComboBox()
        Me.Text_age = New System.Windows.Forms.TextBox()
        Me._SSTab3_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Combo_duree = New System.Windows.Forms.ComboBox()
        Me.text_duree = New System.Windows.Forms.TextBox()
        Me.Check_ordostructfull = New System.Windows.Forms.CheckBox()
        Me.Check_ActiverOrdoStruct = New System.Windows.Forms.CheckBox()
        Me.Check_ordostructshow = New System.Windows.Forms.CheckBox()
        Me.Check_Inter = New System.Windows.Forms.CheckBox()
        Me.Check_OrdoTypeStruct = New System.Windows.Forms.CheckBox()
        Me.Check_TtesOrdoType = New System.Windows.Forms.CheckBox()
        Me.Check_Supp = New System.Windows.Forms.CheckBox()
        Me.Check_Quadriage = New System.Windows.Forms.CheckBox()
        Me.Check_Prix = New System.Windows.Forms.CheckBox()
        Me.Check_Nbre = New System.Windows.Forms.CheckBox()
        Me.Check_Presentation = New System.Windows.Forms.CheckBox()
        Me.Label_duree = New System.Windows.Forms.Label()
        Me._SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text39 = New System.Windows.Forms.TextBox()
        Me.Text40 = New System.Windows.Forms.TextBox()
        Me.Text41 = New System.Windows.Forms.TextBox()
        Me.SSCheck11 = New System.Windows.Forms.CheckBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.SSFrame4 = New System.Windows.Forms.GroupBox()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Check8 = New System.Windows.Forms.CheckBox()
        Me._SSTab3_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Checkicosep = New System.Windows.Forms.CheckBox()
        Me.Checkformatsep = New System.Windows.Forms.CheckBox()
        Me._RichTextBoxsep_0 = New System.Windows.Forms.RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.SSPanel1 = New System.Windows.Forms.GroupBox()
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Text38 = New System.Windows.Forms.TextBox()
        Me._Option24_1 = New System.Windows.Forms.RadioButton()
        Me._Option24_0 = New System.Windows.Forms.RadioButton()
        Me.SSPanel13 = New System.Windows.Forms.GroupBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check11 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check18 = New System.Windows.Forms.CheckBox()
        Me.Check15 = New System.Windows.Forms.CheckBox()
        Me._SSTab3_TabPage3 = New System.Windows.Forms.TabPage()
        Me.btsupprimer = New System.Windows.Forms.Button()
        Me._Checkanteo_6 = New System.Windows.Forms.CheckBox()
        Me._Checkanteo_5 = New System.Windows.Forms.CheckBox()
        Me._Checkanteo_4 = New System.Windows.Forms.CheckBox()
        Me._Checkanteo_3 = New System.Windows.Forms.CheckBox()
        Me._Checkanteo_2 = New System.Windows.Forms.CheckBox()
        Me._Checkanteo_1 = New System.Windows.Forms.CheckBox()
        Me._Checkanteo_0 = New System.Windows.Forms.CheckBox()
        Me.SSPanel4 = New System.Windows.Forms.GroupBox()
        Me.Checkrester = New System.Windows.Forms.CheckBox()
        Me.CheckAantefocus = New System.Windows.Forms.CheckBox()
        Me._CheckAanteo_0 = New System.Windows.Forms.CheckBox()
        Me._CheckAanteo_1 = New System.Windows.Forms.CheckBox()
        Me._SSTab3_TabPage4 = New System.Windows.Forms.TabPage()
        Me.SSTab3 = New System.Windows.Forms.TabControl()
        Me._RichTextBoxsep_2 = New System.Windows.Forms.RichTextBox()
        Me._RichTextBoxsep_1 = New System.Windows.Forms.RichTextBox()
        Me.SSCommand3 = New System.Windows.Forms.Button()
        Me.SSCommand8 = New System.Windows.Forms.Button()
        Me.SSCommand9 = New System.Windows.Forms.Button()
        Me.SSCommand10 = New System.Windows.Forms.Button()
        Me.SSCommand11 = New System.Windows.Forms.Button()
        Me.SSCommand12 = New System.Windows.Forms.Button()
        Me.SSCommand13 = New System.Windows.Forms.Button()
        Me.SSCommand14 = New System.Windows.Forms.Button()
        Me.btspacemoin = New System.Windows.Forms.Button()
        Me.btspaceplus = New System.Windows.Forms.Button()
        Me.SSCommand6 = New System.Windows.Forms.Button()
        Me.SSCommand4 = New System.Windows.Forms.Button()
        Me.SSCommand2 = New System.Windows.Forms.Button()
        Me.SSCommand_police = New System.Windows.Forms.Button()
        Me.sCommand1 = New System.Windows.Forms.Button()
        Me.SSCommand5 = New System.Windows.Forms.Button()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me.SSCommand7 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBoxOrdonnanceType = New System.Windows.Forms.GroupBox()
        Me.CheckBox_ActiverListeOrdo = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonOrdoSuppr = New System.Windows.Forms.Button()
        Me.ButtonOrdoNew = New System.Windows.Forms.Button()
        Me.ButtonOrdoModif = New System.Windows.Forms.Button()
        Me.Button_SelectOrdoALD = New System.Windows.Forms.Button()
        Me.ButtonOrdoSimpleALD = New System.Windows.Forms.Button()
        Me.Button_SelectOrdo = New System.Windows.Forms.Button()
        Me.ButtonOrdoSimple = New System.Windows.Forms.Button()
        Me.ListViewOrdoType = New System.Windows.Forms.ListView()
        Me.CheckBox_NumEpresc = New System.Windows.Forms.CheckBox()
        Me.Button_editer = New System.Windows.Forms.Button()
        Me.CheckBox_RGPD = New System.Windows.Forms.CheckBox()
        Me.TextBoxRGPD = New System.Windows.Forms.TextBox()
        Me.TextBoxMedEx = New System.Windows.Forms.TextBox()
        Me.Button_editermedex = New System.Windows.Forms.Button()
        Me.Label1_medex = New System.Windows.Forms.Label()
        Me.Shape1 = New System.Windows.Forms.Panel()
        Me.shapesep = New System.Windows.Forms.Panel()
        Me.Check_bt_location_top = New System.Windows.Forms.CheckBox()
        Me.cbImpDirecte = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.CheckAanteo = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.Checkformat = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.Option24 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.RichTextBox = New Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray(Me.components)
        Me.RichTextBoxsep = New Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.lblOrdoSimple = New System.Windows.Forms.Label()
        Me.lblOrdoBizone = New System.Windows.Forms.Label()
        Me.SSTab3.SuspendLayout()
        Me._SSTab3_TabPage0.SuspendLayout()
        Me.SSFrame1.SuspendLayout()
        Me.GroupBoxOrdonnanceType.SuspendLayout()
        Me.fraSample2.SuspendLayout()
        Me.frame3.SuspendLayout()
        Me._SSTab3_TabPage1.SuspendLayout()
        Me._SSTab3_TabPage2.SuspendLayout()
        Me.fraSample3.SuspendLayout()
        Me.SSFrame4.SuspendLayout()
        Me.Shape1.SuspendLayout()
        Me._SSTab3_TabPage3.SuspendLayout()
        Me.SSPanel1.SuspendLayout()
        Me.fraSample4.SuspendLayout()
        Me.SSPanel13.SuspendLayout()
        Me._SSTab3_TabPage4.SuspendLayout()
        Me.SSPanel4.SuspendLayout()
        Me._picOptions_3.SuspendLayout()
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
        '
        '_SSTab3_TabPage0
        '
        Me._SSTab3_TabPage0.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage0.Name = "_SSTab3_TabPage0"
        Me._SSTab3_TabPage0.Size = New System.Drawing.Size(852, 425)
        Me._SSTab3_TabPage0.Text = "Ordonnance"
        Me._SSTab3_TabPage0.Controls.Add(Me.SSFrame1)
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample2)
        '
        'SSFrame1
        '
        Me.SSFrame1.Location = New System.Drawing.Point(8, 4)
        Me.SSFrame1.Name = "SSFrame1"
        Me.SSFrame1.Size = New System.Drawing.Size(420, 416)
        Me.SSFrame1.Text = "Présentation"
        Me.SSFrame1.Controls.Add(Me.Label3)
        Me.SSFrame1.Controls.Add(Me._Checkformat_0)
        Me.SSFrame1.Controls.Add(Me._RichTextBox_0)
        Me.SSFrame1.Controls.Add(Me._Checkformat_1)
        Me.SSFrame1.Controls.Add(Me._RichTextBox_1)
        Me.SSFrame1.Controls.Add(Me._Checkformat_2)
        Me.SSFrame1.Controls.Add(Me._RichTextBox_2)
        Me.SSFrame1.Controls.Add(Me.GroupBoxOrdonnanceType)
        Me.SSFrame1.Controls.Add(Me.Checkimp)
        Me.SSFrame1.Controls.Add(Me.Check6)
        Me.SSFrame1.Controls.Add(Me.SSPanel7)
        Me.SSFrame1.Controls.Add(Me.Check12)
        Me.SSFrame1.Controls.Add(Me.Label4)
        Me.SSFrame1.Controls.Add(Me.Text_age)
        Me.SSFrame1.Controls.Add(Me.Check_mois)
        Me.SSFrame1.Controls.Add(Me.Combo_mois)
        Me.SSFrame1.Controls.Add(Me.Check_Tmois)
        Me.SSFrame1.Controls.Add(Me.Combo_Tmois)
        Me.SSFrame1.Controls.Add(Me.LabelZone)
        Me.SSFrame1.Controls.Add(Me.ComboZone)
        Me.SSFrame1.Controls.Add(Me.Label13)
        Me.SSFrame1.Controls.Add(Me.Comboresume)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 17)
        Me.Label3.Text = "Texte des zones de l'ordonnance :"
        '
        '_Checkformat_0
        '
        Me._Checkformat_0.Location = New System.Drawing.Point(8, 45)
        Me._Checkformat_0.Name = "_Checkformat_0"
        Me._Checkformat_0.Size = New System.Drawing.Size(130, 20)
        Me._Checkformat_0.Text = "Mise en forme 1"
        '
        '_RichTextBox_0
        '
        Me._RichTextBox_0.Location = New System.Drawing.Point(144, 45)
        Me._RichTextBox_0.Name = "_RichTextBox_0"
        Me._RichTextBox_0.Size = New System.Drawing.Size(262, 34)
        '
        '_Checkformat_1
        '
        Me._Checkformat_1.Location = New System.Drawing.Point(8, 84)
        Me._Checkformat_1.Name = "_Checkformat_1"
        Me._Checkformat_1.Size = New System.Drawing.Size(130, 20)
        Me._Checkformat_1.Text = "Mise en forme 2"
        '
        '_RichTextBox_1
        '
        Me._RichTextBox_1.Location = New System.Drawing.Point(144, 84)
        Me._RichTextBox_1.Name = "_RichTextBox_1"
        Me._RichTextBox_1.Size = New System.Drawing.Size(262, 34)
        '
        '_Checkformat_2
        '
        Me._Checkformat_2.Location = New System.Drawing.Point(8, 123)
        Me._Checkformat_2.Name = "_Checkformat_2"
        Me._Checkformat_2.Size = New System.Drawing.Size(130, 20)
        Me._Checkformat_2.Text = "Mise en forme 3"
        '
        '_RichTextBox_2
        '
        Me._RichTextBox_2.Location = New System.Drawing.Point(144, 123)
        Me._RichTextBox_2.Name = "_RichTextBox_2"
        Me._RichTextBox_2.Size = New System.Drawing.Size(262, 34)
        '
        'GroupBoxOrdonnanceType
        '
        Me.GroupBoxOrdonnanceType.Location = New System.Drawing.Point(8, 162)
        Me.GroupBoxOrdonnanceType.Name = "GroupBoxOrdonnanceType"
        Me.GroupBoxOrdonnanceType.Size = New System.Drawing.Size(400, 35)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand7)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand1)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand5)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand2)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand4)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand6)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand_police)
        '
        'SSCommand7
        '
        Me.SSCommand7.Location = New System.Drawing.Point(8, 0)
        Me.SSCommand7.Name = "SSCommand7"
        Me.SSCommand7.Size = New System.Drawing.Size(30, 24)
        Me.SSCommand7.Text = "G"
        '
        'SSCommand1
        '
        Me.SSCommand1.Location = New System.Drawing.Point(44, 0)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(30, 24)
        Me.SSCommand1.Text = "S"
        '
        'SSCommand5
        '
        Me.SSCommand5.Location = New System.Drawing.Point(80, 0)
        Me.SSCommand5.Name = "SSCommand5"
        Me.SSCommand5.Size = New System.Drawing.Size(30, 24)
        Me.SSCommand5.Text = "I"
        '
        'SSCommand2
        '
        Me.SSCommand2.Location = New System.Drawing.Point(116, 0)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.Size = New System.Drawing.Size(60, 24)
        Me.SSCommand2.Text = "Gauche"
        '
        'SSCommand4
        '
        Me.SSCommand4.Location = New System.Drawing.Point(182, 0)
        Me.SSCommand4.Name = "SSCommand4"
        Me.SSCommand4.Size = New System.Drawing.Size(60, 24)
        Me.SSCommand4.Text = "Centre"
        '
        'SSCommand6
        '
        Me.SSCommand6.Location = New System.Drawing.Point(248, 0)
        Me.SSCommand6.Name = "SSCommand6"
        Me.SSCommand6.Size = New System.Drawing.Size(60, 24)
        Me.SSCommand6.Text = "Droite"
        '
        'SSCommand_police
        '
        Me.SSCommand_police.Location = New System.Drawing.Point(314, 0)
        Me.SSCommand_police.Name = "SSCommand_police"
        Me.SSCommand_police.Size = New System.Drawing.Size(70, 24)
        Me.SSCommand_police.Text = "Police..."
        '
        'Checkimp
        '
        Me.Checkimp.Location = New System.Drawing.Point(8, 202)
        Me.Checkimp.Name = "Checkimp"
        Me.Checkimp.Size = New System.Drawing.Size(400, 20)
        Me.Checkimp.Text = "Imprimer la mise en forme"
        '
        'Check6
        '
        Me.Check6.Location = New System.Drawing.Point(8, 227)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(250, 20)
        Me.Check6.Text = "Message sur l'ordonnance"
        '
        'SSPanel7
        '
        Me.SSPanel7.Location = New System.Drawing.Point(264, 227)
        Me.SSPanel7.Name = "SSPanel7"
        Me.SSPanel7.Size = New System.Drawing.Size(90, 24)
        Me.SSPanel7.Text = "Couleur..."
        '
        'Check12
        '
        Me.Check12.Location = New System.Drawing.Point(8, 256)
        Me.Check12.Name = "Check12"
        Me.Check12.Size = New System.Drawing.Size(400, 20)
        Me.Check12.Text = "Poids du patient sur l'ordonnance"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 284)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 17)
        Me.Label4.Text = "Âge maximal pour le poids :"
        '
        'Text_age
        '
        Me.Text_age.Location = New System.Drawing.Point(214, 281)
        Me.Text_age.Name = "Text_age"
        Me.Text_age.Size = New System.Drawing.Size(60, 20)
        '
        'Check_mois
        '
        Me.Check_mois.Location = New System.Drawing.Point(8, 306)
        Me.Check_mois.Name = "Check_mois"
        Me.Check_mois.Size = New System.Drawing.Size(200, 20)
        Me.Check_mois.Text = "Durée maximale (mois) :"
        '
        'Combo_mois
        '
        Me.Combo_mois.Location = New System.Drawing.Point(214, 306)
        Me.Combo_mois.Name = "Combo_mois"
        Me.Combo_mois.Size = New System.Drawing.Size(60, 21)
        '
        'Check_Tmois
        '
        Me.Check_Tmois.Location = New System.Drawing.Point(8, 332)
        Me.Check_Tmois.Name = "Check_Tmois"
        Me.Check_Tmois.Size = New System.Drawing.Size(200, 20)
        Me.Check_Tmois.Text = "Durée cumulée (mois) :"
        '
        'Combo_Tmois
        '
        Me.Combo_Tmois.Location = New System.Drawing.Point(214, 332)
        Me.Combo_Tmois.Name = "Combo_Tmois"
        Me.Combo_Tmois.Size = New System.Drawing.Size(60, 21)
        '
        'LabelZone
        '
        Me.LabelZone.Location = New System.Drawing.Point(8, 361)
        Me.LabelZone.Name = "LabelZone"
        Me.LabelZone.Size = New System.Drawing.Size(200, 17)
        Me.LabelZone.Text = "Antécédents affichés :"
        '
        'ComboZone
        '
        Me.ComboZone.Location = New System.Drawing.Point(214, 358)
        Me.ComboZone.Name = "ComboZone"
        Me.ComboZone.Size = New System.Drawing.Size(190, 21)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 387)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(200, 17)
        Me.Label13.Text = "Résumé (fiche flash) :"
        '
        'Comboresume
        '
        Me.Comboresume.Location = New System.Drawing.Point(214, 384)
        Me.Comboresume.Name = "Comboresume"
        Me.Comboresume.Size = New System.Drawing.Size(190, 21)
        '
        'fraSample2
        '
        Me.fraSample2.Location = New System.Drawing.Point(434, 4)
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Size = New System.Drawing.Size(420, 388)
        Me.fraSample2.Text = "Prescription"
        Me.fraSample2.Controls.Add(Me.Label35)
        Me.fraSample2.Controls.Add(Me.Combo6)
        Me.fraSample2.Controls.Add(Me.Label9)
        Me.fraSample2.Controls.Add(Me.Combo7)
        Me.fraSample2.Controls.Add(Me.Label5)
        Me.fraSample2.Controls.Add(Me.Text9)
        Me.fraSample2.Controls.Add(Me.para)
        Me.fraSample2.Controls.Add(Me.Text14)
        Me.fraSample2.Controls.Add(Me.Label17)
        Me.fraSample2.Controls.Add(Me.Text29)
        Me.fraSample2.Controls.Add(Me.Label10)
        Me.fraSample2.Controls.Add(Me.Text42)
        Me.fraSample2.Controls.Add(Me.Check19)
        Me.fraSample2.Controls.Add(Me.Check20)
        Me.fraSample2.Controls.Add(Me.Checksautposo)
        Me.fraSample2.Controls.Add(Me.CheckTcomp)
        Me.fraSample2.Controls.Add(Me.frame3)
        Me.fraSample2.Controls.Add(Me.Command17)
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(200, 17)
        Me.Label35.Text = "Ordonnance bizone :"
        '
        'Combo6
        '
        Me.Combo6.Location = New System.Drawing.Point(214, 20)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(80, 21)
        Me.Combo6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo6.Items.AddRange(New Object() {"Oui", "Non"})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 17)
        Me.Label9.Text = "Bizone ALD :"
        '
        'Combo7
        '
        Me.Combo7.Location = New System.Drawing.Point(214, 46)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(80, 21)
        Me.Combo7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo7.Items.AddRange(New Object() {"Oui", "Non"})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 17)
        Me.Label5.Text = "Mention RMO :"
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(214, 72)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(190, 20)
        '
        'para
        '
        Me.para.Location = New System.Drawing.Point(8, 100)
        Me.para.Name = "para"
        Me.para.Size = New System.Drawing.Size(200, 17)
        Me.para.Text = "Mention hors RMO :"
        '
        'Text14
        '
        Me.Text14.Location = New System.Drawing.Point(214, 97)
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(190, 20)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 125)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(200, 17)
        Me.Label17.Text = "Séparateur de posologie :"
        '
        'Text29
        '
        Me.Text29.Location = New System.Drawing.Point(214, 122)
        Me.Text29.Name = "Text29"
        Me.Text29.Size = New System.Drawing.Size(60, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 17)
        Me.Label10.Text = "Second séparateur :"
        '
        'Text42
        '
        Me.Text42.Location = New System.Drawing.Point(214, 147)
        Me.Text42.Name = "Text42"
        Me.Text42.Size = New System.Drawing.Size(60, 20)
        '
        'Check19
        '
        Me.Check19.Location = New System.Drawing.Point(8, 172)
        Me.Check19.Name = "Check19"
        Me.Check19.Size = New System.Drawing.Size(400, 20)
        Me.Check19.Text = "Numéroter les médicaments"
        '
        'Check20
        '
        Me.Check20.Location = New System.Drawing.Point(8, 197)
        Me.Check20.Name = "Check20"
        Me.Check20.Size = New System.Drawing.Size(400, 20)
        Me.Check20.Text = "Mémoriser la numérotation"
        '
        'Checksautposo
        '
        Me.Checksautposo.Location = New System.Drawing.Point(8, 222)
        Me.Checksautposo.Name = "Checksautposo"
        Me.Checksautposo.Size = New System.Drawing.Size(400, 20)
        Me.Checksautposo.Text = "Aller à la ligne avant la posologie"
        '
        'CheckTcomp
        '
        Me.CheckTcomp.Location = New System.Drawing.Point(8, 247)
        Me.CheckTcomp.Name = "CheckTcomp"
        Me.CheckTcomp.Size = New System.Drawing.Size(400, 20)
        Me.CheckTcomp.Text = "Afficher le nombre de comprimés"
        '
        'frame3
        '
        Me.frame3.Location = New System.Drawing.Point(8, 272)
        Me.frame3.Name = "frame3"
        Me.frame3.Size = New System.Drawing.Size(400, 76)
        Me.frame3.Text = "Posologies"
        Me.frame3.Controls.Add(Me.Label2)
        Me.frame3.Controls.Add(Me.nposo)
        Me.frame3.Controls.Add(Me.checkposoauto)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 17)
        Me.Label2.Text = "Nombre de posologies :"
        '
        'nposo
        '
        Me.nposo.Location = New System.Drawing.Point(194, 20)
        Me.nposo.Name = "nposo"
        Me.nposo.Size = New System.Drawing.Size(60, 20)
        '
        'checkposoauto
        '
        Me.checkposoauto.Location = New System.Drawing.Point(8, 45)
        Me.checkposoauto.Name = "checkposoauto"
        Me.checkposoauto.Size = New System.Drawing.Size(380, 20)
        Me.checkposoauto.Text = "Posologie automatique"
        '
        'Command17
        '
        Me.Command17.Location = New System.Drawing.Point(8, 353)
        Me.Command17.Name = "Command17"
        Me.Command17.Size = New System.Drawing.Size(400, 24)
        Me.Command17.Text = "Purger la liste des prescriptions"
        '
        '_SSTab3_TabPage1
        '
        Me._SSTab3_TabPage1.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage1.Name = "_SSTab3_TabPage1"
        Me._SSTab3_TabPage1.Size = New System.Drawing.Size(852, 380)
        Me._SSTab3_TabPage1.Text = "Ordonnance structurée"
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_ActiverOrdoStruct)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_ordostructshow)
        Me._SSTab3_TabPage1.Controls.Add(Me.cbImpDirecte)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_ordostructfull)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Presentation)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Nbre)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Prix)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Quadriage)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Supp)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_TtesOrdoType)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_OrdoTypeStruct)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Inter)
        Me._SSTab3_TabPage1.Controls.Add(Me.Label_duree)
        Me._SSTab3_TabPage1.Controls.Add(Me.text_duree)
        Me._SSTab3_TabPage1.Controls.Add(Me.Combo_duree)
        Me._SSTab3_TabPage1.Controls.Add(Me.CheckBox_NumEpresc)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_bt_location_top)
        '
        'Check_ActiverOrdoStruct
        '
        Me.Check_ActiverOrdoStruct.Location = New System.Drawing.Point(8, 4)
        Me.Check_ActiverOrdoStruct.Name = "Check_ActiverOrdoStruct"
        Me.Check_ActiverOrdoStruct.Size = New System.Drawing.Size(400, 20)
        Me.Check_ActiverOrdoStruct.Text = "Activer l'ordonnance structurée"
        '
        'Check_ordostructshow
        '
        Me.Check_ordostructshow.Location = New System.Drawing.Point(8, 29)
        Me.Check_ordostructshow.Name = "Check_ordostructshow"
        Me.Check_ordostructshow.Size = New System.Drawing.Size(400, 20)
        Me.Check_ordostructshow.Text = "Afficher l'ordonnance structurée"
        '
        'cbImpDirecte
        '
        Me.cbImpDirecte.Location = New System.Drawing.Point(8, 54)
        Me.cbImpDirecte.Name = "cbImpDirecte"
        Me.cbImpDirecte.Size = New System.Drawing.Size(400, 20)
        Me.cbImpDirecte.Text = "Impression directe"
        '
        'Check_ordostructfull
        '
        Me.Check_ordostructfull.Location = New System.Drawing.Point(8, 79)
        Me.Check_ordostructfull.Name = "Check_ordostructfull"
        Me.Check_ordostructfull.Size = New System.Drawing.Size(400, 20)
        Me.Check_ordostructfull.Text = "Ordonnance structurée complète"
        '
        'Check_Presentation
        '
        Me.Check_Presentation.Location = New System.Drawing.Point(8, 104)
        Me.Check_Presentation.Name = "Check_Presentation"
        Me.Check_Presentation.Size = New System.Drawing.Size(400, 20)
        Me.Check_Presentation.Text = "Afficher la présentation"
        '
        'Check_Nbre
        '
        Me.Check_Nbre.Location = New System.Drawing.Point(8, 129)
        Me.Check_Nbre.Name = "Check_Nbre"
        Me.Check_Nbre.Size = New System.Drawing.Size(400, 20)
        Me.Check_Nbre.Text = "Afficher le nombre"
        '
        'Check_Prix
        '
        Me.Check_Prix.Location = New System.Drawing.Point(8, 154)
        Me.Check_Prix.Name = "Check_Prix"
        Me.Check_Prix.Size = New System.Drawing.Size(400, 20)
        Me.Check_Prix.Text = "Afficher le prix"
        '
        'Check_Quadriage
        '
        Me.Check_Quadriage.Location = New System.Drawing.Point(8, 179)
        Me.Check_Quadriage.Name = "Check_Quadriage"
        Me.Check_Quadriage.Size = New System.Drawing.Size(400, 20)
        Me.Check_Quadriage.Text = "Afficher le quadrillage"
        '
        'Check_Supp
        '
        Me.Check_Supp.Location = New System.Drawing.Point(8, 204)
        Me.Check_Supp.Name = "Check_Supp"
        Me.Check_Supp.Size = New System.Drawing.Size(400, 20)
        Me.Check_Supp.Text = "Afficher la suppression"
        '
        'Check_TtesOrdoType
        '
        Me.Check_TtesOrdoType.Location = New System.Drawing.Point(8, 229)
        Me.Check_TtesOrdoType.Name = "Check_TtesOrdoType"
        Me.Check_TtesOrdoType.Size = New System.Drawing.Size(400, 20)
        Me.Check_TtesOrdoType.Text = "Afficher toutes les ordonnances types"
        '
        'Check_OrdoTypeStruct
        '
        Me.Check_OrdoTypeStruct.Location = New System.Drawing.Point(8, 254)
        Me.Check_OrdoTypeStruct.Name = "Check_OrdoTypeStruct"
        Me.Check_OrdoTypeStruct.Size = New System.Drawing.Size(400, 20)
        Me.Check_OrdoTypeStruct.Text = "Ordonnances types structurées"
        '
        'Check_Inter
        '
        Me.Check_Inter.Location = New System.Drawing.Point(8, 279)
        Me.Check_Inter.Name = "Check_Inter"
        Me.Check_Inter.Size = New System.Drawing.Size(400, 20)
        Me.Check_Inter.Text = "Intervalle continu"
        '
        'Label_duree
        '
        Me.Label_duree.Location = New System.Drawing.Point(8, 307)
        Me.Label_duree.Name = "Label_duree"
        Me.Label_duree.Size = New System.Drawing.Size(200, 17)
        Me.Label_duree.Text = "Durée par défaut :"
        '
        'text_duree
        '
        Me.text_duree.Location = New System.Drawing.Point(214, 304)
        Me.text_duree.Name = "text_duree"
        Me.text_duree.Size = New System.Drawing.Size(60, 20)
        '
        'Combo_duree
        '
        Me.Combo_duree.Items.AddRange(New Object() {"Min.", "Heure(s)", "Jour(s)", "Sem.", "Mois(s)", "Année(s)"})
        Me.Combo_duree.Location = New System.Drawing.Point(280, 304)
        Me.Combo_duree.Name = "Combo_duree"
        Me.Combo_duree.Size = New System.Drawing.Size(120, 21)
        '
        'CheckBox_NumEpresc
        '
        Me.CheckBox_NumEpresc.Location = New System.Drawing.Point(8, 330)
        Me.CheckBox_NumEpresc.Name = "CheckBox_NumEpresc"
        Me.CheckBox_NumEpresc.Size = New System.Drawing.Size(400, 20)
        Me.CheckBox_NumEpresc.Text = "Couleur du lien e-prescription"
        '
        'Check_bt_location_top
        '
        Me.Check_bt_location_top.Location = New System.Drawing.Point(8, 355)
        Me.Check_bt_location_top.Name = "Check_bt_location_top"
        Me.Check_bt_location_top.Size = New System.Drawing.Size(400, 20)
        Me.Check_bt_location_top.Text = "Boutons en haut de l'écran"
        '
        '_SSTab3_TabPage2
        '
        Me._SSTab3_TabPage2.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage2.Name = "_SSTab3_TabPage2"
        Me._SSTab3_TabPage2.Size = New System.Drawing.Size(852, 389)
        Me._SSTab3_TabPage2.Text = "Modèles et numérotation"
        Me._SSTab3_TabPage2.Controls.Add(Me.fraSample3)
        Me._SSTab3_TabPage2.Controls.Add(Me.Shape1)
        '
        'fraSample3
        '
        Me.fraSample3.Location = New System.Drawing.Point(8, 4)
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Size = New System.Drawing.Size(420, 290)
        Me.fraSample3.Text = "Modèles"
        Me.fraSample3.Controls.Add(Me.Option4)
        Me.fraSample3.Controls.Add(Me.Option5)
        Me.fraSample3.Controls.Add(Me.lblOrdoSimple)
        Me.fraSample3.Controls.Add(Me.Command1)
        Me.fraSample3.Controls.Add(Me.lblOrdoBizone)
        Me.fraSample3.Controls.Add(Me.Command3)
        Me.fraSample3.Controls.Add(Me.Check8)
        Me.fraSample3.Controls.Add(Me.SSFrame4)
        '
        'Option4
        '
        Me.Option4.Location = New System.Drawing.Point(8, 20)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(400, 20)
        Me.Option4.Text = "Modèle standard"
        '
        'Option5
        '
        Me.Option5.Location = New System.Drawing.Point(8, 45)
        Me.Option5.Name = "Option5"
        Me.Option5.Size = New System.Drawing.Size(400, 20)
        Me.Option5.Text = "Modèle texte (A4 ou A5)"
        '
        'lblOrdoSimple
        '
        Me.lblOrdoSimple.Location = New System.Drawing.Point(8, 73)
        Me.lblOrdoSimple.Name = "lblOrdoSimple"
        Me.lblOrdoSimple.Size = New System.Drawing.Size(180, 17)
        Me.lblOrdoSimple.Text = "Ordonnance simple :"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(194, 70)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(200, 24)
        Me.Command1.Text = "Modifier"
        '
        'lblOrdoBizone
        '
        Me.lblOrdoBizone.Location = New System.Drawing.Point(8, 102)
        Me.lblOrdoBizone.Name = "lblOrdoBizone"
        Me.lblOrdoBizone.Size = New System.Drawing.Size(180, 17)
        Me.lblOrdoBizone.Text = "Ordonnance bizone :"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(194, 99)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(200, 24)
        Me.Command3.Text = "Modifier"
        '
        'Check8
        '
        Me.Check8.Location = New System.Drawing.Point(8, 128)
        Me.Check8.Name = "Check8"
        Me.Check8.Size = New System.Drawing.Size(400, 20)
        Me.Check8.Text = "Réimprimer le duplicata"
        '
        'SSFrame4
        '
        Me.SSFrame4.Location = New System.Drawing.Point(8, 153)
        Me.SSFrame4.Name = "SSFrame4"
        Me.SSFrame4.Size = New System.Drawing.Size(400, 126)
        Me.SSFrame4.Text = "Numérotation"
        Me.SSFrame4.Controls.Add(Me.SSCheck11)
        Me.SSFrame4.Controls.Add(Me.Label1)
        Me.SSFrame4.Controls.Add(Me.Text39)
        Me.SSFrame4.Controls.Add(Me._Label2_0)
        Me.SSFrame4.Controls.Add(Me.Text40)
        Me.SSFrame4.Controls.Add(Me.Label48)
        Me.SSFrame4.Controls.Add(Me.Text41)
        '
        'SSCheck11
        '
        Me.SSCheck11.Location = New System.Drawing.Point(8, 20)
        Me.SSCheck11.Name = "SSCheck11"
        Me.SSCheck11.Size = New System.Drawing.Size(380, 20)
        Me.SSCheck11.Text = "Numéroter les ordonnances"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 17)
        Me.Label1.Text = "Souche :"
        '
        'Text39
        '
        Me.Text39.Location = New System.Drawing.Point(134, 45)
        Me.Text39.Name = "Text39"
        Me.Text39.Size = New System.Drawing.Size(120, 20)
        '
        '_Label2_0
        '
        Me._Label2_0.Location = New System.Drawing.Point(8, 73)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.Size = New System.Drawing.Size(120, 17)
        Me._Label2_0.Text = "Numéro :"
        '
        'Text40
        '
        Me.Text40.Location = New System.Drawing.Point(134, 70)
        Me.Text40.Name = "Text40"
        Me.Text40.Size = New System.Drawing.Size(120, 20)
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(8, 98)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(120, 17)
        Me.Label48.Text = "Format :"
        '
        'Text41
        '
        Me.Text41.Location = New System.Drawing.Point(134, 95)
        Me.Text41.Name = "Text41"
        Me.Text41.Size = New System.Drawing.Size(120, 20)
        '
        'Shape1
        '
        Me.Shape1.Location = New System.Drawing.Point(434, 4)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(420, 380)
        Me.Shape1.Controls.Add(Me.CheckBox_ActiverListeOrdo)
        Me.Shape1.Controls.Add(Me.ListViewOrdoType)
        Me.Shape1.Controls.Add(Me.ButtonOrdoNew)
        Me.Shape1.Controls.Add(Me.ButtonOrdoModif)
        Me.Shape1.Controls.Add(Me.ButtonOrdoSuppr)
        Me.Shape1.Controls.Add(Me.ButtonOrdoSimple)
        Me.Shape1.Controls.Add(Me.ButtonOrdoSimpleALD)
        Me.Shape1.Controls.Add(Me.Button_SelectOrdo)
        Me.Shape1.Controls.Add(Me.Button_SelectOrdoALD)
        Me.Shape1.Controls.Add(Me.CheckBox_RGPD)
        Me.Shape1.Controls.Add(Me.Button_editer)
        Me.Shape1.Controls.Add(Me.TextBoxRGPD)
        Me.Shape1.Controls.Add(Me.Label1_medex)
        Me.Shape1.Controls.Add(Me.Button_editermedex)
        Me.Shape1.Controls.Add(Me.TextBoxMedEx)
        '
        'CheckBox_ActiverListeOrdo
        '
        Me.CheckBox_ActiverListeOrdo.Location = New System.Drawing.Point(0, 4)
        Me.CheckBox_ActiverListeOrdo.Name = "CheckBox_ActiverListeOrdo"
        Me.CheckBox_ActiverListeOrdo.Size = New System.Drawing.Size(400, 20)
        Me.CheckBox_ActiverListeOrdo.Text = "Activer les ordonnances types"
        '
        'ListViewOrdoType
        '
        Me.ListViewOrdoType.Location = New System.Drawing.Point(0, 29)
        Me.ListViewOrdoType.Name = "ListViewOrdoType"
        Me.ListViewOrdoType.Size = New System.Drawing.Size(410, 160)
        '
        'ButtonOrdoNew
        '
        Me.ButtonOrdoNew.Location = New System.Drawing.Point(0, 194)
        Me.ButtonOrdoNew.Name = "ButtonOrdoNew"
        Me.ButtonOrdoNew.Size = New System.Drawing.Size(95, 24)
        Me.ButtonOrdoNew.Text = "Nouvelle"
        '
        'ButtonOrdoModif
        '
        Me.ButtonOrdoModif.Location = New System.Drawing.Point(101, 194)
        Me.ButtonOrdoModif.Name = "ButtonOrdoModif"
        Me.ButtonOrdoModif.Size = New System.Drawing.Size(95, 24)
        Me.ButtonOrdoModif.Text = "Modifier"
        '
        'ButtonOrdoSuppr
        '
        Me.ButtonOrdoSuppr.Location = New System.Drawing.Point(202, 194)
        Me.ButtonOrdoSuppr.Name = "ButtonOrdoSuppr"
        Me.ButtonOrdoSuppr.Size = New System.Drawing.Size(95, 24)
        Me.ButtonOrdoSuppr.Text = "Supprimer"
        '
        'ButtonOrdoSimple
        '
        Me.ButtonOrdoSimple.Location = New System.Drawing.Point(0, 223)
        Me.ButtonOrdoSimple.Name = "ButtonOrdoSimple"
        Me.ButtonOrdoSimple.Size = New System.Drawing.Size(95, 24)
        Me.ButtonOrdoSimple.Text = "Simple"
        '
        'ButtonOrdoSimpleALD
        '
        Me.ButtonOrdoSimpleALD.Location = New System.Drawing.Point(101, 223)
        Me.ButtonOrdoSimpleALD.Name = "ButtonOrdoSimpleALD"
        Me.ButtonOrdoSimpleALD.Size = New System.Drawing.Size(95, 24)
        Me.ButtonOrdoSimpleALD.Text = "ALD"
        '
        'Button_SelectOrdo
        '
        Me.Button_SelectOrdo.Location = New System.Drawing.Point(202, 223)
        Me.Button_SelectOrdo.Name = "Button_SelectOrdo"
        Me.Button_SelectOrdo.Size = New System.Drawing.Size(95, 24)
        Me.Button_SelectOrdo.Text = "Choisir..."
        '
        'Button_SelectOrdoALD
        '
        Me.Button_SelectOrdoALD.Location = New System.Drawing.Point(303, 223)
        Me.Button_SelectOrdoALD.Name = "Button_SelectOrdoALD"
        Me.Button_SelectOrdoALD.Size = New System.Drawing.Size(95, 24)
        Me.Button_SelectOrdoALD.Text = "Choisir ALD..."
        '
        'CheckBox_RGPD
        '
        Me.CheckBox_RGPD.Location = New System.Drawing.Point(0, 252)
        Me.CheckBox_RGPD.Name = "CheckBox_RGPD"
        Me.CheckBox_RGPD.Size = New System.Drawing.Size(250, 20)
        Me.CheckBox_RGPD.Text = "Mention RGPD"
        '
        'Button_editer
        '
        Me.Button_editer.Location = New System.Drawing.Point(256, 252)
        Me.Button_editer.Name = "Button_editer"
        Me.Button_editer.Size = New System.Drawing.Size(100, 24)
        Me.Button_editer.Text = "Modifier..."
        '
        'TextBoxRGPD
        '
        Me.TextBoxRGPD.Location = New System.Drawing.Point(0, 281)
        Me.TextBoxRGPD.Name = "TextBoxRGPD"
        Me.TextBoxRGPD.Size = New System.Drawing.Size(410, 40)
        Me.TextBoxRGPD.Multiline = True
        '
        'Label1_medex
        '
        Me.Label1_medex.Location = New System.Drawing.Point(0, 329)
        Me.Label1_medex.Name = "Label1_medex"
        Me.Label1_medex.Size = New System.Drawing.Size(250, 17)
        Me.Label1_medex.Text = "Médicament d'exception :"
        '
        'Button_editermedex
        '
        Me.Button_editermedex.Location = New System.Drawing.Point(256, 326)
        Me.Button_editermedex.Name = "Button_editermedex"
        Me.Button_editermedex.Size = New System.Drawing.Size(100, 24)
        Me.Button_editermedex.Text = "Modifier..."
        '
        'TextBoxMedEx
        '
        Me.TextBoxMedEx.Location = New System.Drawing.Point(0, 355)
        Me.TextBoxMedEx.Name = "TextBoxMedEx"
        Me.TextBoxMedEx.Size = New System.Drawing.Size(410, 20)
        '
        '_SSTab3_TabPage3
        '
        Me._SSTab3_TabPage3.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage3.Name = "_SSTab3_TabPage3"
        Me._SSTab3_TabPage3.Size = New System.Drawing.Size(852, 335)
        Me._SSTab3_TabPage3.Text = "Séparateurs"
        Me._SSTab3_TabPage3.Controls.Add(Me.SSPanel1)
        Me._SSTab3_TabPage3.Controls.Add(Me.fraSample4)
        '
        'SSPanel1
        '
        Me.SSPanel1.Location = New System.Drawing.Point(8, 4)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(420, 326)
        Me.SSPanel1.Text = "Séparateurs"
        Me.SSPanel1.Controls.Add(Me.Checkformatsep)
        Me.SSPanel1.Controls.Add(Me.Checkicosep)
        Me.SSPanel1.Controls.Add(Me.Label6)
        Me.SSPanel1.Controls.Add(Me._RichTextBoxsep_0)
        Me.SSPanel1.Controls.Add(Me.btspacemoin)
        Me.SSPanel1.Controls.Add(Me.btspaceplus)
        Me.SSPanel1.Controls.Add(Me.sCommand1)
        Me.SSPanel1.Controls.Add(Me.SSCommand14)
        Me.SSPanel1.Controls.Add(Me.SSCommand13)
        Me.SSPanel1.Controls.Add(Me.SSCommand12)
        Me.SSPanel1.Controls.Add(Me.SSCommand10)
        Me.SSPanel1.Controls.Add(Me.SSCommand9)
        Me.SSPanel1.Controls.Add(Me.SSCommand3)
        Me.SSPanel1.Controls.Add(Me.SSCommand8)
        Me.SSPanel1.Controls.Add(Me.Label7)
        Me.SSPanel1.Controls.Add(Me._RichTextBoxsep_1)
        Me.SSPanel1.Controls.Add(Me.Label8)
        Me.SSPanel1.Controls.Add(Me._RichTextBoxsep_2)
        '
        'Checkformatsep
        '
        Me.Checkformatsep.Location = New System.Drawing.Point(8, 20)
        Me.Checkformatsep.Name = "Checkformatsep"
        Me.Checkformatsep.Size = New System.Drawing.Size(400, 20)
        Me.Checkformatsep.Text = "Mettre en forme les séparateurs"
        '
        'Checkicosep
        '
        Me.Checkicosep.Location = New System.Drawing.Point(8, 45)
        Me.Checkicosep.Name = "Checkicosep"
        Me.Checkicosep.Size = New System.Drawing.Size(400, 20)
        Me.Checkicosep.Text = "Icône de séparation"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(400, 17)
        Me.Label6.Text = ""
        '
        '_RichTextBoxsep_0
        '
        Me._RichTextBoxsep_0.Location = New System.Drawing.Point(8, 95)
        Me._RichTextBoxsep_0.Name = "_RichTextBoxsep_0"
        Me._RichTextBoxsep_0.Size = New System.Drawing.Size(400, 34)
        '
        'btspacemoin
        '
        Me.btspacemoin.Location = New System.Drawing.Point(8, 134)
        Me.btspacemoin.Name = "btspacemoin"
        Me.btspacemoin.Size = New System.Drawing.Size(80, 24)
        Me.btspacemoin.Text = "Espace -"
        '
        'btspaceplus
        '
        Me.btspaceplus.Location = New System.Drawing.Point(94, 134)
        Me.btspaceplus.Name = "btspaceplus"
        Me.btspaceplus.Size = New System.Drawing.Size(80, 24)
        Me.btspaceplus.Text = "Espace +"
        '
        'sCommand1
        '
        Me.sCommand1.Location = New System.Drawing.Point(180, 134)
        Me.sCommand1.Name = "sCommand1"
        Me.sCommand1.Size = New System.Drawing.Size(100, 24)
        Me.sCommand1.Text = "Aperçu"
        '
        'SSCommand14
        '
        Me.SSCommand14.Location = New System.Drawing.Point(8, 163)
        Me.SSCommand14.Name = "SSCommand14"
        Me.SSCommand14.Size = New System.Drawing.Size(30, 24)
        Me.SSCommand14.Text = "G"
        '
        'SSCommand13
        '
        Me.SSCommand13.Location = New System.Drawing.Point(44, 163)
        Me.SSCommand13.Name = "SSCommand13"
        Me.SSCommand13.Size = New System.Drawing.Size(30, 24)
        Me.SSCommand13.Text = "S"
        '
        'SSCommand12
        '
        Me.SSCommand12.Location = New System.Drawing.Point(80, 163)
        Me.SSCommand12.Name = "SSCommand12"
        Me.SSCommand12.Size = New System.Drawing.Size(30, 24)
        Me.SSCommand12.Text = "I"
        '
        'SSCommand10
        '
        Me.SSCommand10.Location = New System.Drawing.Point(116, 163)
        Me.SSCommand10.Name = "SSCommand10"
        Me.SSCommand10.Size = New System.Drawing.Size(60, 24)
        Me.SSCommand10.Text = "Normal"
        '
        'SSCommand9
        '
        Me.SSCommand9.Location = New System.Drawing.Point(182, 163)
        Me.SSCommand9.Name = "SSCommand9"
        Me.SSCommand9.Size = New System.Drawing.Size(60, 24)
        Me.SSCommand9.Text = "Gauche"
        '
        'SSCommand3
        '
        Me.SSCommand3.Location = New System.Drawing.Point(248, 163)
        Me.SSCommand3.Name = "SSCommand3"
        Me.SSCommand3.Size = New System.Drawing.Size(60, 24)
        Me.SSCommand3.Text = "Centre"
        '
        'SSCommand8
        '
        Me.SSCommand8.Location = New System.Drawing.Point(314, 163)
        Me.SSCommand8.Name = "SSCommand8"
        Me.SSCommand8.Size = New System.Drawing.Size(60, 24)
        Me.SSCommand8.Text = "Droite"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(400, 17)
        Me.Label7.Text = ""
        '
        '_RichTextBoxsep_1
        '
        Me._RichTextBoxsep_1.Location = New System.Drawing.Point(8, 217)
        Me._RichTextBoxsep_1.Name = "_RichTextBoxsep_1"
        Me._RichTextBoxsep_1.Size = New System.Drawing.Size(400, 34)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 259)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(400, 17)
        Me.Label8.Text = ""
        '
        '_RichTextBoxsep_2
        '
        Me._RichTextBoxsep_2.Location = New System.Drawing.Point(8, 281)
        Me._RichTextBoxsep_2.Name = "_RichTextBoxsep_2"
        Me._RichTextBoxsep_2.Size = New System.Drawing.Size(400, 34)
        '
        'fraSample4
        '
        Me.fraSample4.Location = New System.Drawing.Point(434, 4)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Size = New System.Drawing.Size(420, 282)
        Me.fraSample4.Text = "Options"
        Me.fraSample4.Controls.Add(Me.Check1)
        Me.fraSample4.Controls.Add(Me.Check2)
        Me.fraSample4.Controls.Add(Me.Check11)
        Me.fraSample4.Controls.Add(Me.Check18)
        Me.fraSample4.Controls.Add(Me.Check15)
        Me.fraSample4.Controls.Add(Me.Check3)
        Me.fraSample4.Controls.Add(Me.SSPanel13)
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(8, 20)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(400, 20)
        Me.Check1.Text = "Seulement les ordonnances du consultant"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(8, 45)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(400, 20)
        Me.Check2.Text = "Aussi celles sans consultant"
        '
        'Check11
        '
        Me.Check11.Location = New System.Drawing.Point(8, 70)
        Me.Check11.Name = "Check11"
        Me.Check11.Size = New System.Drawing.Size(400, 20)
        Me.Check11.Text = "Nom du consultant sur l'ordonnance"
        '
        'Check18
        '
        Me.Check18.Location = New System.Drawing.Point(8, 95)
        Me.Check18.Name = "Check18"
        Me.Check18.Size = New System.Drawing.Size(400, 20)
        Me.Check18.Text = "Toutes les ordonnances dans la liste"
        '
        'Check15
        '
        Me.Check15.Location = New System.Drawing.Point(8, 120)
        Me.Check15.Name = "Check15"
        Me.Check15.Size = New System.Drawing.Size(400, 20)
        Me.Check15.Text = "Supprimer les anciennes ordonnances"
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(8, 145)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(400, 20)
        Me.Check3.Text = "Afficher les objets liés"
        '
        'SSPanel13
        '
        Me.SSPanel13.Location = New System.Drawing.Point(8, 170)
        Me.SSPanel13.Name = "SSPanel13"
        Me.SSPanel13.Size = New System.Drawing.Size(400, 101)
        Me.SSPanel13.Text = "Nombre d'ordonnances"
        Me.SSPanel13.Controls.Add(Me.Check4)
        Me.SSPanel13.Controls.Add(Me._Option24_0)
        Me.SSPanel13.Controls.Add(Me._Option24_1)
        Me.SSPanel13.Controls.Add(Me.Text38)
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(8, 20)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(380, 20)
        Me.Check4.Text = "Afficher le nombre d'ordonnances"
        '
        '_Option24_0
        '
        Me._Option24_0.Location = New System.Drawing.Point(8, 45)
        Me._Option24_0.Name = "_Option24_0"
        Me._Option24_0.Size = New System.Drawing.Size(180, 20)
        Me._Option24_0.Text = "Par patient"
        '
        '_Option24_1
        '
        Me._Option24_1.Location = New System.Drawing.Point(194, 45)
        Me._Option24_1.Name = "_Option24_1"
        Me._Option24_1.Size = New System.Drawing.Size(180, 20)
        Me._Option24_1.Text = "Par jour"
        '
        'Text38
        '
        Me.Text38.Location = New System.Drawing.Point(8, 70)
        Me.Text38.Name = "Text38"
        Me.Text38.Size = New System.Drawing.Size(120, 20)
        '
        '_SSTab3_TabPage4
        '
        Me._SSTab3_TabPage4.UseVisualStyleBackColor = True
        Me._SSTab3_TabPage4.Name = "_SSTab3_TabPage4"
        Me._SSTab3_TabPage4.Size = New System.Drawing.Size(852, 239)
        Me._SSTab3_TabPage4.Text = "Antécédents"
        Me._SSTab3_TabPage4.Controls.Add(Me.SSPanel4)
        Me._SSTab3_TabPage4.Controls.Add(Me._picOptions_3)
        '
        'SSPanel4
        '
        Me.SSPanel4.Location = New System.Drawing.Point(8, 4)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(420, 230)
        Me.SSPanel4.Text = "Rubriques reprises sur l'ordonnance"
        Me.SSPanel4.Controls.Add(Me._Checkanteo_0)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_1)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_2)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_3)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_4)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_5)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_6)
        Me.SSPanel4.Controls.Add(Me.btsupprimer)
        '
        '_Checkanteo_0
        '
        Me._Checkanteo_0.Location = New System.Drawing.Point(8, 20)
        Me._Checkanteo_0.Name = "_Checkanteo_0"
        Me._Checkanteo_0.Size = New System.Drawing.Size(400, 20)
        Me._Checkanteo_0.Text = "Antécédents médicaux"
        Me._Checkanteo_0.Tag = "Antécédents médicaux"
        '
        '_Checkanteo_1
        '
        Me._Checkanteo_1.Location = New System.Drawing.Point(8, 45)
        Me._Checkanteo_1.Name = "_Checkanteo_1"
        Me._Checkanteo_1.Size = New System.Drawing.Size(400, 20)
        Me._Checkanteo_1.Text = "Antécédents chirurgicaux"
        Me._Checkanteo_1.Tag = "Antécédents chirurgicaux"
        '
        '_Checkanteo_2
        '
        Me._Checkanteo_2.Location = New System.Drawing.Point(8, 70)
        Me._Checkanteo_2.Name = "_Checkanteo_2"
        Me._Checkanteo_2.Size = New System.Drawing.Size(400, 20)
        Me._Checkanteo_2.Text = "Antécédents obstétricaux"
        Me._Checkanteo_2.Tag = "Antécédents obstétricaux"
        '
        '_Checkanteo_3
        '
        Me._Checkanteo_3.Location = New System.Drawing.Point(8, 95)
        Me._Checkanteo_3.Name = "_Checkanteo_3"
        Me._Checkanteo_3.Size = New System.Drawing.Size(400, 20)
        Me._Checkanteo_3.Text = "Antécédents familiaux"
        Me._Checkanteo_3.Tag = "Antécédents familiaux"
        '
        '_Checkanteo_4
        '
        Me._Checkanteo_4.Location = New System.Drawing.Point(8, 120)
        Me._Checkanteo_4.Name = "_Checkanteo_4"
        Me._Checkanteo_4.Size = New System.Drawing.Size(400, 20)
        Me._Checkanteo_4.Text = "Transfusions"
        Me._Checkanteo_4.Tag = "Transfusions"
        '
        '_Checkanteo_5
        '
        Me._Checkanteo_5.Location = New System.Drawing.Point(8, 145)
        Me._Checkanteo_5.Name = "_Checkanteo_5"
        Me._Checkanteo_5.Size = New System.Drawing.Size(400, 20)
        Me._Checkanteo_5.Text = "allergies"
        Me._Checkanteo_5.Tag = "allergies"
        '
        '_Checkanteo_6
        '
        Me._Checkanteo_6.Location = New System.Drawing.Point(8, 170)
        Me._Checkanteo_6.Name = "_Checkanteo_6"
        Me._Checkanteo_6.Size = New System.Drawing.Size(400, 20)
        Me._Checkanteo_6.Text = "Option libre"
        Me._Checkanteo_6.Tag = "Option libre"
        '
        'btsupprimer
        '
        Me.btsupprimer.Location = New System.Drawing.Point(8, 195)
        Me.btsupprimer.Name = "btsupprimer"
        Me.btsupprimer.Size = New System.Drawing.Size(200, 24)
        Me.btsupprimer.Text = "Tout décocher"
        '
        '_picOptions_3
        '
        Me._picOptions_3.Location = New System.Drawing.Point(434, 4)
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Size = New System.Drawing.Size(420, 104)
        Me._picOptions_3.Controls.Add(Me._CheckAanteo_0)
        Me._picOptions_3.Controls.Add(Me._CheckAanteo_1)
        Me._picOptions_3.Controls.Add(Me.CheckAantefocus)
        Me._picOptions_3.Controls.Add(Me.Checkrester)
        '
        '_CheckAanteo_0
        '
        Me._CheckAanteo_0.Location = New System.Drawing.Point(0, 4)
        Me._CheckAanteo_0.Name = "_CheckAanteo_0"
        Me._CheckAanteo_0.Size = New System.Drawing.Size(400, 20)
        Me._CheckAanteo_0.Text = "Afficher les antécédents"
        '
        '_CheckAanteo_1
        '
        Me._CheckAanteo_1.Location = New System.Drawing.Point(0, 29)
        Me._CheckAanteo_1.Name = "_CheckAanteo_1"
        Me._CheckAanteo_1.Size = New System.Drawing.Size(400, 20)
        Me._CheckAanteo_1.Text = "Enregistrer automatiquement"
        '
        'CheckAantefocus
        '
        Me.CheckAantefocus.Location = New System.Drawing.Point(0, 54)
        Me.CheckAantefocus.Name = "CheckAantefocus"
        Me.CheckAantefocus.Size = New System.Drawing.Size(400, 20)
        Me.CheckAantefocus.Text = "Curseur dans les antécédents"
        '
        'Checkrester
        '
        Me.Checkrester.Location = New System.Drawing.Point(0, 79)
        Me.Checkrester.Name = "Checkrester"
        Me.Checkrester.Size = New System.Drawing.Size(400, 20)
        Me.Checkrester.Text = "Antécédents standards"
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
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Visible = False
        Me.shapesep.Name = "shapesep"
        Me.shapesep.Visible = False
        Me.Image2.Name = "Image2"
        Me.Image2.Visible = False
        Me.SSCommand11.Name = "SSCommand11"
        Me.SSCommand11.Visible = False
        Me.ListViewOrdoType.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListViewOrdoType.View = System.Windows.Forms.View.Details
        Me.CheckAanteo.SetIndex(Me._CheckAanteo_0, CType(0, Short))
        Me.CheckAanteo.SetIndex(Me._CheckAanteo_1, CType(1, Short))
        Me.Checkformat.SetIndex(Me._Checkformat_0, CType(0, Short))
        Me.Checkformat.SetIndex(Me._Checkformat_1, CType(1, Short))
        Me.Checkformat.SetIndex(Me._Checkformat_2, CType(2, Short))
        Me.Option24.SetIndex(Me._Option24_0, CType(0, Short))
        Me.Option24.SetIndex(Me._Option24_1, CType(1, Short))
        Me.RichTextBox.SetIndex(Me._RichTextBox_0, CType(0, Short))
        Me.RichTextBox.SetIndex(Me._RichTextBox_1, CType(1, Short))
        Me.RichTextBox.SetIndex(Me._RichTextBox_2, CType(2, Short))
        Me.RichTextBoxsep.SetIndex(Me._RichTextBoxsep_0, CType(0, Short))
        Me.RichTextBoxsep.SetIndex(Me._RichTextBoxsep_1, CType(1, Short))
        Me.RichTextBoxsep.SetIndex(Me._RichTextBoxsep_2, CType(2, Short))
        Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
        Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
        '
        'form
        '
        Me.ClientSize = New System.Drawing.Size(884, 608)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "formparamordo"
        Me.Controls.Add(Me.SSTab3)
        Me.Controls.Add(Me._picOptions_2)
        Me._picOptions_2.ResumeLayout(False)
        Me._picOptions_3.ResumeLayout(False)
        Me.SSPanel4.ResumeLayout(False)
        Me._SSTab3_TabPage4.ResumeLayout(False)
        Me.SSPanel13.ResumeLayout(False)
        Me.fraSample4.ResumeLayout(False)
        Me.SSPanel1.ResumeLayout(False)
        Me._SSTab3_TabPage3.ResumeLayout(False)
        Me.Shape1.ResumeLayout(False)
        Me.SSFrame4.ResumeLayout(False)
        Me.fraSample3.ResumeLayout(False)
        Me._SSTab3_TabPage2.ResumeLayout(False)
        Me._SSTab3_TabPage1.ResumeLayout(False)
        Me.frame3.ResumeLayout(False)
        Me.fraSample2.ResumeLayout(False)
        Me.GroupBoxOrdonnanceType.ResumeLayout(False)
        Me.SSFrame1.ResumeLayout(False)
        Me._SSTab3_TabPage0.ResumeLayout(False)
        Me.SSTab3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
