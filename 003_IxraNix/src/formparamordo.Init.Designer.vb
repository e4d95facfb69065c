Partial Class formparamordo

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
        Me.fraSample4.SuspendLayout()
        Me._picOptions_3.SuspendLayout()
        Me.fraSample3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me.fraSample2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.SSFrame1.SuspendLayout()
        Me.frame3.SuspendLayout()
        Me._SSTab3_TabPage0.SuspendLayout()
        Me._SSTab3_TabPage1.SuspendLayout()
        Me.SSFrame4.SuspendLayout()
        Me._SSTab3_TabPage2.SuspendLayout()
        Me.SSPanel1.SuspendLayout()
        Me.SSPanel13.SuspendLayout()
        Me._SSTab3_TabPage3.SuspendLayout()
        Me.SSPanel4.SuspendLayout()
        Me._SSTab3_TabPage4.SuspendLayout()
        Me.SSTab3.SuspendLayout()
        Me.GroupBoxOrdonnanceType.SuspendLayout()
        Me.Shape1.SuspendLayout()
        Me.shapesep.SuspendLayout()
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
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.Text = "Label4"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(6, 120)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(170, 17)
        Me.Label35.Text = "Label35"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 141)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 17)
        Me.Label13.Text = "Label13"
        '
        'LabelZone
        '
        Me.LabelZone.Location = New System.Drawing.Point(6, 162)
        Me.LabelZone.Name = "LabelZone"
        Me.LabelZone.Size = New System.Drawing.Size(170, 17)
        Me.LabelZone.Text = "LabelZone"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 183)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 17)
        Me.Label9.Text = "Label9"
        '
        'Check_Tmois
        '
        Me.Check_Tmois.Location = New System.Drawing.Point(6, 204)
        Me.Check_Tmois.Name = "Check_Tmois"
        Me.Check_Tmois.Size = New System.Drawing.Size(230, 20)
        Me.Check_Tmois.Text = "Check_Tmois"
        '
        'Combo_Tmois
        '
        Me.Combo_Tmois.Location = New System.Drawing.Point(6, 228)
        Me.Combo_Tmois.Name = "Combo_Tmois"
        Me.Combo_Tmois.Size = New System.Drawing.Size(170, 21)
        '
        'Check12
        '
        Me.Check12.Location = New System.Drawing.Point(6, 253)
        Me.Check12.Name = "Check12"
        Me.Check12.Size = New System.Drawing.Size(230, 20)
        Me.Check12.Text = "Check12"
        '
        'Check_mois
        '
        Me.Check_mois.Location = New System.Drawing.Point(6, 277)
        Me.Check_mois.Name = "Check_mois"
        Me.Check_mois.Size = New System.Drawing.Size(230, 20)
        Me.Check_mois.Text = "Check_mois"
        '
        'Combo_mois
        '
        Me.Combo_mois.Location = New System.Drawing.Point(6, 301)
        Me.Combo_mois.Name = "Combo_mois"
        Me.Combo_mois.Size = New System.Drawing.Size(170, 21)
        '
        'Check6
        '
        Me.Check6.Location = New System.Drawing.Point(6, 326)
        Me.Check6.Name = "Check6"
        Me.Check6.Size = New System.Drawing.Size(230, 20)
        Me.Check6.Text = "Check6"
        '
        'SSPanel7
        '
        Me.SSPanel7.Location = New System.Drawing.Point(6, 350)
        Me.SSPanel7.Name = "SSPanel7"
        Me.SSPanel7.Size = New System.Drawing.Size(110, 25)
        Me.SSPanel7.Text = "SSPanel7"
        '
        'Checkimp
        '
        Me.Checkimp.Location = New System.Drawing.Point(6, 379)
        Me.Checkimp.Name = "Checkimp"
        Me.Checkimp.Size = New System.Drawing.Size(230, 20)
        Me.Checkimp.Text = "Checkimp"
        '
        '_Checkformat_2
        '
        Me._Checkformat_2.Location = New System.Drawing.Point(6, 403)
        Me._Checkformat_2.Name = "_Checkformat_2"
        Me._Checkformat_2.Size = New System.Drawing.Size(230, 20)
        Me._Checkformat_2.Text = "Checkformat_2"
        '
        '_Checkformat_1
        '
        Me._Checkformat_1.Location = New System.Drawing.Point(244, 20)
        Me._Checkformat_1.Name = "_Checkformat_1"
        Me._Checkformat_1.Size = New System.Drawing.Size(230, 20)
        Me._Checkformat_1.Text = "Checkformat_1"
        '
        '_Checkformat_0
        '
        Me._Checkformat_0.Location = New System.Drawing.Point(244, 44)
        Me._Checkformat_0.Name = "_Checkformat_0"
        Me._Checkformat_0.Size = New System.Drawing.Size(230, 20)
        Me._Checkformat_0.Text = "Checkformat_0"
        '
        '_RichTextBox_1
        '
        Me._RichTextBox_1.Location = New System.Drawing.Point(244, 68)
        Me._RichTextBox_1.Name = "_RichTextBox_1"
        Me._RichTextBox_1.Size = New System.Drawing.Size(260, 90)
        '
        '_RichTextBox_0
        '
        Me._RichTextBox_0.Location = New System.Drawing.Point(244, 162)
        Me._RichTextBox_0.Name = "_RichTextBox_0"
        Me._RichTextBox_0.Size = New System.Drawing.Size(260, 90)
        '
        '_RichTextBox_2
        '
        Me._RichTextBox_2.Location = New System.Drawing.Point(244, 256)
        Me._RichTextBox_2.Name = "_RichTextBox_2"
        Me._RichTextBox_2.Size = New System.Drawing.Size(260, 90)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(244, 350)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 17)
        Me.Label5.Text = "Label5"
        '
        'SSFrame1
        '
        Me.SSFrame1.Controls.Add(Me.cmdCancel)
        Me.SSFrame1.Controls.Add(Me.btOK)
        Me.SSFrame1.Controls.Add(Me.Label3)
        Me.SSFrame1.Controls.Add(Me.Label4)
        Me.SSFrame1.Controls.Add(Me.Label35)
        Me.SSFrame1.Controls.Add(Me.Label13)
        Me.SSFrame1.Controls.Add(Me.LabelZone)
        Me.SSFrame1.Controls.Add(Me.Label9)
        Me.SSFrame1.Controls.Add(Me.Check_Tmois)
        Me.SSFrame1.Controls.Add(Me.Combo_Tmois)
        Me.SSFrame1.Controls.Add(Me.Check12)
        Me.SSFrame1.Controls.Add(Me.Check_mois)
        Me.SSFrame1.Controls.Add(Me.Combo_mois)
        Me.SSFrame1.Controls.Add(Me.Check6)
        Me.SSFrame1.Controls.Add(Me.SSPanel7)
        Me.SSFrame1.Controls.Add(Me.Checkimp)
        Me.SSFrame1.Controls.Add(Me._Checkformat_2)
        Me.SSFrame1.Controls.Add(Me._Checkformat_1)
        Me.SSFrame1.Controls.Add(Me._Checkformat_0)
        Me.SSFrame1.Controls.Add(Me._RichTextBox_1)
        Me.SSFrame1.Controls.Add(Me._RichTextBox_0)
        Me.SSFrame1.Controls.Add(Me._RichTextBox_2)
        Me.SSFrame1.Controls.Add(Me.Label5)
        Me.SSFrame1.Location = New System.Drawing.Point(216, 8)
        Me.SSFrame1.Name = "SSFrame1"
        Me.SSFrame1.Size = New System.Drawing.Size(512, 433)
        Me.SSFrame1.Text = "SSFrame1"
        '
        'nposo
        '
        Me.nposo.Location = New System.Drawing.Point(6, 20)
        Me.nposo.Name = "nposo"
        Me.nposo.Size = New System.Drawing.Size(170, 20)
        '
        'checkposoauto
        '
        Me.checkposoauto.Location = New System.Drawing.Point(6, 44)
        Me.checkposoauto.Name = "checkposoauto"
        Me.checkposoauto.Size = New System.Drawing.Size(230, 20)
        Me.checkposoauto.Text = "checkposoauto"
        '
        'para
        '
        Me.para.Location = New System.Drawing.Point(6, 68)
        Me.para.Name = "para"
        Me.para.Size = New System.Drawing.Size(170, 17)
        Me.para.Text = "para"
        '
        'frame3
        '
        Me.frame3.Controls.Add(Me.nposo)
        Me.frame3.Controls.Add(Me.checkposoauto)
        Me.frame3.Controls.Add(Me.para)
        Me.frame3.Location = New System.Drawing.Point(736, 8)
        Me.frame3.Name = "frame3"
        Me.frame3.Size = New System.Drawing.Size(244, 95)
        Me.frame3.Text = "frame3"
        '
        'Combo6
        '
        Me.Combo6.Location = New System.Drawing.Point(736, 107)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(170, 21)
        '
        'Combo7
        '
        Me.Combo7.Location = New System.Drawing.Point(736, 132)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(170, 21)
        '
        'Text9
        '
        Me.Text9.Location = New System.Drawing.Point(736, 157)
        Me.Text9.Name = "Text9"
        Me.Text9.Size = New System.Drawing.Size(170, 20)
        '
        'Text14
        '
        Me.Text14.Location = New System.Drawing.Point(736, 181)
        Me.Text14.Name = "Text14"
        Me.Text14.Size = New System.Drawing.Size(170, 20)
        '
        'Command17
        '
        Me.Command17.Location = New System.Drawing.Point(736, 205)
        Me.Command17.Name = "Command17"
        Me.Command17.Size = New System.Drawing.Size(110, 25)
        Me.Command17.Text = "Command17"
        '
        'Text29
        '
        Me.Text29.Location = New System.Drawing.Point(736, 234)
        Me.Text29.Name = "Text29"
        Me.Text29.Size = New System.Drawing.Size(170, 20)
        '
        'Text42
        '
        Me.Text42.Location = New System.Drawing.Point(736, 258)
        Me.Text42.Name = "Text42"
        Me.Text42.Size = New System.Drawing.Size(170, 20)
        '
        'Check19
        '
        Me.Check19.Location = New System.Drawing.Point(736, 282)
        Me.Check19.Name = "Check19"
        Me.Check19.Size = New System.Drawing.Size(230, 20)
        Me.Check19.Text = "Check19"
        '
        'Check20
        '
        Me.Check20.Location = New System.Drawing.Point(736, 306)
        Me.Check20.Name = "Check20"
        Me.Check20.Size = New System.Drawing.Size(230, 20)
        Me.Check20.Text = "Check20"
        '
        'Checksautposo
        '
        Me.Checksautposo.Location = New System.Drawing.Point(736, 330)
        Me.Checksautposo.Name = "Checksautposo"
        Me.Checksautposo.Size = New System.Drawing.Size(230, 20)
        Me.Checksautposo.Text = "Checksautposo"
        '
        'CheckTcomp
        '
        Me.CheckTcomp.Location = New System.Drawing.Point(736, 354)
        Me.CheckTcomp.Name = "CheckTcomp"
        Me.CheckTcomp.Size = New System.Drawing.Size(230, 20)
        Me.CheckTcomp.Text = "CheckTcomp"
        '
        'ComboZone
        '
        Me.ComboZone.Location = New System.Drawing.Point(736, 378)
        Me.ComboZone.Name = "ComboZone"
        Me.ComboZone.Size = New System.Drawing.Size(170, 21)
        '
        'Comboresume
        '
        Me.Comboresume.Location = New System.Drawing.Point(736, 403)
        Me.Comboresume.Name = "Comboresume"
        Me.Comboresume.Size = New System.Drawing.Size(170, 21)
        '
        'Text_age
        '
        Me.Text_age.Location = New System.Drawing.Point(736, 428)
        Me.Text_age.Name = "Text_age"
        Me.Text_age.Size = New System.Drawing.Size(170, 20)
        '
        '_SSTab3_TabPage0
        '
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample4)
        Me._SSTab3_TabPage0.Controls.Add(Me.CheckBox_ActiverListeOrdo)
        Me._SSTab3_TabPage0.Controls.Add(Me._picOptions_3)
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample3)
        Me._SSTab3_TabPage0.Controls.Add(Me._picOptions_2)
        Me._SSTab3_TabPage0.Controls.Add(Me.fraSample2)
        Me._SSTab3_TabPage0.Controls.Add(Me._picOptions_1)
        Me._SSTab3_TabPage0.Controls.Add(Me.SSFrame1)
        Me._SSTab3_TabPage0.Controls.Add(Me.frame3)
        Me._SSTab3_TabPage0.Controls.Add(Me.Combo6)
        Me._SSTab3_TabPage0.Controls.Add(Me.Combo7)
        Me._SSTab3_TabPage0.Controls.Add(Me.Text9)
        Me._SSTab3_TabPage0.Controls.Add(Me.Text14)
        Me._SSTab3_TabPage0.Controls.Add(Me.Command17)
        Me._SSTab3_TabPage0.Controls.Add(Me.Text29)
        Me._SSTab3_TabPage0.Controls.Add(Me.Text42)
        Me._SSTab3_TabPage0.Controls.Add(Me.Check19)
        Me._SSTab3_TabPage0.Controls.Add(Me.Check20)
        Me._SSTab3_TabPage0.Controls.Add(Me.Checksautposo)
        Me._SSTab3_TabPage0.Controls.Add(Me.CheckTcomp)
        Me._SSTab3_TabPage0.Controls.Add(Me.ComboZone)
        Me._SSTab3_TabPage0.Controls.Add(Me.Comboresume)
        Me._SSTab3_TabPage0.Controls.Add(Me.Text_age)
        Me._SSTab3_TabPage0.Name = "_SSTab3_TabPage0"
        Me._SSTab3_TabPage0.Size = New System.Drawing.Size(988, 460)
        Me._SSTab3_TabPage0.Text = "SSTab3_TabPage0"
        '
        'Combo_duree
        '
        Me.Combo_duree.Location = New System.Drawing.Point(8, 8)
        Me.Combo_duree.Name = "Combo_duree"
        Me.Combo_duree.Size = New System.Drawing.Size(170, 21)
        '
        'text_duree
        '
        Me.text_duree.Location = New System.Drawing.Point(8, 33)
        Me.text_duree.Name = "text_duree"
        Me.text_duree.Size = New System.Drawing.Size(170, 20)
        '
        'Check_ordostructfull
        '
        Me.Check_ordostructfull.Location = New System.Drawing.Point(8, 57)
        Me.Check_ordostructfull.Name = "Check_ordostructfull"
        Me.Check_ordostructfull.Size = New System.Drawing.Size(230, 20)
        Me.Check_ordostructfull.Text = "Check_ordostructfull"
        '
        'Check_ActiverOrdoStruct
        '
        Me.Check_ActiverOrdoStruct.Location = New System.Drawing.Point(8, 81)
        Me.Check_ActiverOrdoStruct.Name = "Check_ActiverOrdoStruct"
        Me.Check_ActiverOrdoStruct.Size = New System.Drawing.Size(230, 20)
        Me.Check_ActiverOrdoStruct.Text = "Check_ActiverOrdoStruct"
        '
        'Check_ordostructshow
        '
        Me.Check_ordostructshow.Location = New System.Drawing.Point(8, 105)
        Me.Check_ordostructshow.Name = "Check_ordostructshow"
        Me.Check_ordostructshow.Size = New System.Drawing.Size(230, 20)
        Me.Check_ordostructshow.Text = "Check_ordostructshow"
        '
        'Check_Inter
        '
        Me.Check_Inter.Location = New System.Drawing.Point(8, 129)
        Me.Check_Inter.Name = "Check_Inter"
        Me.Check_Inter.Size = New System.Drawing.Size(230, 20)
        Me.Check_Inter.Text = "Check_Inter"
        '
        'Check_OrdoTypeStruct
        '
        Me.Check_OrdoTypeStruct.Location = New System.Drawing.Point(8, 153)
        Me.Check_OrdoTypeStruct.Name = "Check_OrdoTypeStruct"
        Me.Check_OrdoTypeStruct.Size = New System.Drawing.Size(230, 20)
        Me.Check_OrdoTypeStruct.Text = "Check_OrdoTypeStruct"
        '
        'Check_TtesOrdoType
        '
        Me.Check_TtesOrdoType.Location = New System.Drawing.Point(8, 177)
        Me.Check_TtesOrdoType.Name = "Check_TtesOrdoType"
        Me.Check_TtesOrdoType.Size = New System.Drawing.Size(230, 20)
        Me.Check_TtesOrdoType.Text = "Check_TtesOrdoType"
        '
        'Check_Supp
        '
        Me.Check_Supp.Location = New System.Drawing.Point(8, 201)
        Me.Check_Supp.Name = "Check_Supp"
        Me.Check_Supp.Size = New System.Drawing.Size(230, 20)
        Me.Check_Supp.Text = "Check_Supp"
        '
        'Check_Quadriage
        '
        Me.Check_Quadriage.Location = New System.Drawing.Point(8, 225)
        Me.Check_Quadriage.Name = "Check_Quadriage"
        Me.Check_Quadriage.Size = New System.Drawing.Size(230, 20)
        Me.Check_Quadriage.Text = "Check_Quadriage"
        '
        'Check_Prix
        '
        Me.Check_Prix.Location = New System.Drawing.Point(8, 249)
        Me.Check_Prix.Name = "Check_Prix"
        Me.Check_Prix.Size = New System.Drawing.Size(230, 20)
        Me.Check_Prix.Text = "Check_Prix"
        '
        'Check_Nbre
        '
        Me.Check_Nbre.Location = New System.Drawing.Point(8, 273)
        Me.Check_Nbre.Name = "Check_Nbre"
        Me.Check_Nbre.Size = New System.Drawing.Size(230, 20)
        Me.Check_Nbre.Text = "Check_Nbre"
        '
        'Check_Presentation
        '
        Me.Check_Presentation.Location = New System.Drawing.Point(8, 297)
        Me.Check_Presentation.Name = "Check_Presentation"
        Me.Check_Presentation.Size = New System.Drawing.Size(230, 20)
        Me.Check_Presentation.Text = "Check_Presentation"
        '
        'Label_duree
        '
        Me.Label_duree.Location = New System.Drawing.Point(8, 321)
        Me.Label_duree.Name = "Label_duree"
        Me.Label_duree.Size = New System.Drawing.Size(170, 17)
        Me.Label_duree.Text = "Label_duree"
        '
        '_SSTab3_TabPage1
        '
        Me._SSTab3_TabPage1.Controls.Add(Me.Combo_duree)
        Me._SSTab3_TabPage1.Controls.Add(Me.text_duree)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_ordostructfull)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_ActiverOrdoStruct)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_ordostructshow)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Inter)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_OrdoTypeStruct)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_TtesOrdoType)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Supp)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Quadriage)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Prix)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Nbre)
        Me._SSTab3_TabPage1.Controls.Add(Me.Check_Presentation)
        Me._SSTab3_TabPage1.Controls.Add(Me.Label_duree)
        Me._SSTab3_TabPage1.Name = "_SSTab3_TabPage1"
        Me._SSTab3_TabPage1.Size = New System.Drawing.Size(246, 350)
        Me._SSTab3_TabPage1.Text = "SSTab3_TabPage1"
        '
        '_Label2_0
        '
        Me._Label2_0.Location = New System.Drawing.Point(6, 20)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.Size = New System.Drawing.Size(170, 17)
        Me._Label2_0.Text = "Label2_0"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 17)
        Me.Label1.Text = "Label1"
        '
        'Text39
        '
        Me.Text39.Location = New System.Drawing.Point(6, 62)
        Me.Text39.Name = "Text39"
        Me.Text39.Size = New System.Drawing.Size(170, 20)
        '
        'Text40
        '
        Me.Text40.Location = New System.Drawing.Point(6, 86)
        Me.Text40.Name = "Text40"
        Me.Text40.Size = New System.Drawing.Size(170, 20)
        '
        'Text41
        '
        Me.Text41.Location = New System.Drawing.Point(6, 110)
        Me.Text41.Name = "Text41"
        Me.Text41.Size = New System.Drawing.Size(170, 20)
        '
        'SSCheck11
        '
        Me.SSCheck11.Location = New System.Drawing.Point(6, 134)
        Me.SSCheck11.Name = "SSCheck11"
        Me.SSCheck11.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck11.Text = "SSCheck11"
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(6, 158)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(170, 17)
        Me.Label48.Text = "Label48"
        '
        'SSFrame4
        '
        Me.SSFrame4.Controls.Add(Me._Label2_0)
        Me.SSFrame4.Controls.Add(Me.Label1)
        Me.SSFrame4.Controls.Add(Me.Text39)
        Me.SSFrame4.Controls.Add(Me.Text40)
        Me.SSFrame4.Controls.Add(Me.Text41)
        Me.SSFrame4.Controls.Add(Me.SSCheck11)
        Me.SSFrame4.Controls.Add(Me.Label48)
        Me.SSFrame4.Location = New System.Drawing.Point(8, 8)
        Me.SSFrame4.Name = "SSFrame4"
        Me.SSFrame4.Size = New System.Drawing.Size(244, 185)
        Me.SSFrame4.Text = "SSFrame4"
        '
        'Option5
        '
        Me.Option5.Location = New System.Drawing.Point(8, 197)
        Me.Option5.Name = "Option5"
        Me.Option5.Size = New System.Drawing.Size(210, 20)
        Me.Option5.Text = "Option5"
        '
        'Option4
        '
        Me.Option4.Location = New System.Drawing.Point(8, 221)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(210, 20)
        Me.Option4.Text = "Option4"
        '
        'Command3
        '
        Me.Command3.Location = New System.Drawing.Point(8, 245)
        Me.Command3.Name = "Command3"
        Me.Command3.Size = New System.Drawing.Size(110, 25)
        Me.Command3.Text = "Command3"
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(8, 274)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(110, 25)
        Me.Command1.Text = "Command1"
        '
        'Check8
        '
        Me.Check8.Location = New System.Drawing.Point(8, 303)
        Me.Check8.Name = "Check8"
        Me.Check8.Size = New System.Drawing.Size(230, 20)
        Me.Check8.Text = "Check8"
        '
        '_SSTab3_TabPage2
        '
        Me._SSTab3_TabPage2.Controls.Add(Me.SSFrame4)
        Me._SSTab3_TabPage2.Controls.Add(Me.Option5)
        Me._SSTab3_TabPage2.Controls.Add(Me.Option4)
        Me._SSTab3_TabPage2.Controls.Add(Me.Command3)
        Me._SSTab3_TabPage2.Controls.Add(Me.Command1)
        Me._SSTab3_TabPage2.Controls.Add(Me.Check8)
        Me._SSTab3_TabPage2.Name = "_SSTab3_TabPage2"
        Me._SSTab3_TabPage2.Size = New System.Drawing.Size(260, 335)
        Me._SSTab3_TabPage2.Text = "SSTab3_TabPage2"
        '
        'Checkicosep
        '
        Me.Checkicosep.Location = New System.Drawing.Point(6, 20)
        Me.Checkicosep.Name = "Checkicosep"
        Me.Checkicosep.Size = New System.Drawing.Size(230, 20)
        Me.Checkicosep.Text = "Checkicosep"
        '
        'Checkformatsep
        '
        Me.Checkformatsep.Location = New System.Drawing.Point(6, 44)
        Me.Checkformatsep.Name = "Checkformatsep"
        Me.Checkformatsep.Size = New System.Drawing.Size(230, 20)
        Me.Checkformatsep.Text = "Checkformatsep"
        '
        '_RichTextBoxsep_0
        '
        Me._RichTextBoxsep_0.Location = New System.Drawing.Point(6, 68)
        Me._RichTextBoxsep_0.Name = "_RichTextBoxsep_0"
        Me._RichTextBoxsep_0.Size = New System.Drawing.Size(260, 90)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 17)
        Me.Label6.Text = "Label6"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 17)
        Me.Label7.Text = "Label7"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 204)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 17)
        Me.Label8.Text = "Label8"
        '
        'Image2
        '
        Me.Image2.Location = New System.Drawing.Point(6, 225)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(64, 48)
        '
        'SSPanel1
        '
        Me.SSPanel1.Controls.Add(Me.Checkicosep)
        Me.SSPanel1.Controls.Add(Me.Checkformatsep)
        Me.SSPanel1.Controls.Add(Me._RichTextBoxsep_0)
        Me.SSPanel1.Controls.Add(Me.Label6)
        Me.SSPanel1.Controls.Add(Me.Label7)
        Me.SSPanel1.Controls.Add(Me.Label8)
        Me.SSPanel1.Controls.Add(Me.Image2)
        Me.SSPanel1.Location = New System.Drawing.Point(8, 8)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(274, 283)
        Me.SSPanel1.Text = "SSPanel1"
        '
        'Check4
        '
        Me.Check4.Location = New System.Drawing.Point(6, 20)
        Me.Check4.Name = "Check4"
        Me.Check4.Size = New System.Drawing.Size(230, 20)
        Me.Check4.Text = "Check4"
        '
        'Text38
        '
        Me.Text38.Location = New System.Drawing.Point(6, 44)
        Me.Text38.Name = "Text38"
        Me.Text38.Size = New System.Drawing.Size(170, 20)
        '
        '_Option24_1
        '
        Me._Option24_1.Location = New System.Drawing.Point(6, 68)
        Me._Option24_1.Name = "_Option24_1"
        Me._Option24_1.Size = New System.Drawing.Size(210, 20)
        Me._Option24_1.Text = "Option24_1"
        '
        '_Option24_0
        '
        Me._Option24_0.Location = New System.Drawing.Point(6, 92)
        Me._Option24_0.Name = "_Option24_0"
        Me._Option24_0.Size = New System.Drawing.Size(210, 20)
        Me._Option24_0.Text = "Option24_0"
        '
        'SSPanel13
        '
        Me.SSPanel13.Controls.Add(Me.Check4)
        Me.SSPanel13.Controls.Add(Me.Text38)
        Me.SSPanel13.Controls.Add(Me._Option24_1)
        Me.SSPanel13.Controls.Add(Me._Option24_0)
        Me.SSPanel13.Location = New System.Drawing.Point(8, 295)
        Me.SSPanel13.Name = "SSPanel13"
        Me.SSPanel13.Size = New System.Drawing.Size(244, 122)
        Me.SSPanel13.Text = "SSPanel13"
        '
        'Check3
        '
        Me.Check3.Location = New System.Drawing.Point(8, 421)
        Me.Check3.Name = "Check3"
        Me.Check3.Size = New System.Drawing.Size(230, 20)
        Me.Check3.Text = "Check3"
        '
        'Check11
        '
        Me.Check11.Location = New System.Drawing.Point(8, 445)
        Me.Check11.Name = "Check11"
        Me.Check11.Size = New System.Drawing.Size(230, 20)
        Me.Check11.Text = "Check11"
        '
        'Check2
        '
        Me.Check2.Location = New System.Drawing.Point(290, 8)
        Me.Check2.Name = "Check2"
        Me.Check2.Size = New System.Drawing.Size(230, 20)
        Me.Check2.Text = "Check2"
        '
        'Check1
        '
        Me.Check1.Location = New System.Drawing.Point(290, 32)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(230, 20)
        Me.Check1.Text = "Check1"
        '
        'Check18
        '
        Me.Check18.Location = New System.Drawing.Point(290, 56)
        Me.Check18.Name = "Check18"
        Me.Check18.Size = New System.Drawing.Size(230, 20)
        Me.Check18.Text = "Check18"
        '
        'Check15
        '
        Me.Check15.Location = New System.Drawing.Point(290, 80)
        Me.Check15.Name = "Check15"
        Me.Check15.Size = New System.Drawing.Size(230, 20)
        Me.Check15.Text = "Check15"
        '
        '_SSTab3_TabPage3
        '
        Me._SSTab3_TabPage3.Controls.Add(Me.SSPanel1)
        Me._SSTab3_TabPage3.Controls.Add(Me.SSPanel13)
        Me._SSTab3_TabPage3.Controls.Add(Me.Check3)
        Me._SSTab3_TabPage3.Controls.Add(Me.Check11)
        Me._SSTab3_TabPage3.Controls.Add(Me.Check2)
        Me._SSTab3_TabPage3.Controls.Add(Me.Check1)
        Me._SSTab3_TabPage3.Controls.Add(Me.Check18)
        Me._SSTab3_TabPage3.Controls.Add(Me.Check15)
        Me._SSTab3_TabPage3.Name = "_SSTab3_TabPage3"
        Me._SSTab3_TabPage3.Size = New System.Drawing.Size(528, 477)
        Me._SSTab3_TabPage3.Text = "SSTab3_TabPage3"
        '
        'btsupprimer
        '
        Me.btsupprimer.Location = New System.Drawing.Point(6, 20)
        Me.btsupprimer.Name = "btsupprimer"
        Me.btsupprimer.Size = New System.Drawing.Size(110, 25)
        Me.btsupprimer.Text = "btsupprimer"
        '
        '_Checkanteo_6
        '
        Me._Checkanteo_6.Location = New System.Drawing.Point(6, 49)
        Me._Checkanteo_6.Name = "_Checkanteo_6"
        Me._Checkanteo_6.Size = New System.Drawing.Size(230, 20)
        Me._Checkanteo_6.Text = "Checkanteo_6"
        '
        '_Checkanteo_5
        '
        Me._Checkanteo_5.Location = New System.Drawing.Point(6, 73)
        Me._Checkanteo_5.Name = "_Checkanteo_5"
        Me._Checkanteo_5.Size = New System.Drawing.Size(230, 20)
        Me._Checkanteo_5.Text = "Checkanteo_5"
        '
        '_Checkanteo_4
        '
        Me._Checkanteo_4.Location = New System.Drawing.Point(6, 97)
        Me._Checkanteo_4.Name = "_Checkanteo_4"
        Me._Checkanteo_4.Size = New System.Drawing.Size(230, 20)
        Me._Checkanteo_4.Text = "Checkanteo_4"
        '
        '_Checkanteo_3
        '
        Me._Checkanteo_3.Location = New System.Drawing.Point(6, 121)
        Me._Checkanteo_3.Name = "_Checkanteo_3"
        Me._Checkanteo_3.Size = New System.Drawing.Size(230, 20)
        Me._Checkanteo_3.Text = "Checkanteo_3"
        '
        '_Checkanteo_2
        '
        Me._Checkanteo_2.Location = New System.Drawing.Point(6, 145)
        Me._Checkanteo_2.Name = "_Checkanteo_2"
        Me._Checkanteo_2.Size = New System.Drawing.Size(230, 20)
        Me._Checkanteo_2.Text = "Checkanteo_2"
        '
        '_Checkanteo_1
        '
        Me._Checkanteo_1.Location = New System.Drawing.Point(6, 169)
        Me._Checkanteo_1.Name = "_Checkanteo_1"
        Me._Checkanteo_1.Size = New System.Drawing.Size(230, 20)
        Me._Checkanteo_1.Text = "Checkanteo_1"
        '
        '_Checkanteo_0
        '
        Me._Checkanteo_0.Location = New System.Drawing.Point(6, 193)
        Me._Checkanteo_0.Name = "_Checkanteo_0"
        Me._Checkanteo_0.Size = New System.Drawing.Size(230, 20)
        Me._Checkanteo_0.Text = "Checkanteo_0"
        '
        'SSPanel4
        '
        Me.SSPanel4.Controls.Add(Me.btsupprimer)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_6)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_5)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_4)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_3)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_2)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_1)
        Me.SSPanel4.Controls.Add(Me._Checkanteo_0)
        Me.SSPanel4.Location = New System.Drawing.Point(8, 8)
        Me.SSPanel4.Name = "SSPanel4"
        Me.SSPanel4.Size = New System.Drawing.Size(244, 223)
        Me.SSPanel4.Text = "SSPanel4"
        '
        'Checkrester
        '
        Me.Checkrester.Location = New System.Drawing.Point(8, 235)
        Me.Checkrester.Name = "Checkrester"
        Me.Checkrester.Size = New System.Drawing.Size(230, 20)
        Me.Checkrester.Text = "Checkrester"
        '
        'CheckAantefocus
        '
        Me.CheckAantefocus.Location = New System.Drawing.Point(8, 259)
        Me.CheckAantefocus.Name = "CheckAantefocus"
        Me.CheckAantefocus.Size = New System.Drawing.Size(230, 20)
        Me.CheckAantefocus.Text = "CheckAantefocus"
        '
        '_CheckAanteo_0
        '
        Me._CheckAanteo_0.Location = New System.Drawing.Point(8, 283)
        Me._CheckAanteo_0.Name = "_CheckAanteo_0"
        Me._CheckAanteo_0.Size = New System.Drawing.Size(230, 20)
        Me._CheckAanteo_0.Text = "CheckAanteo_0"
        '
        '_CheckAanteo_1
        '
        Me._CheckAanteo_1.Location = New System.Drawing.Point(8, 307)
        Me._CheckAanteo_1.Name = "_CheckAanteo_1"
        Me._CheckAanteo_1.Size = New System.Drawing.Size(230, 20)
        Me._CheckAanteo_1.Text = "CheckAanteo_1"
        '
        '_SSTab3_TabPage4
        '
        Me._SSTab3_TabPage4.Controls.Add(Me.SSPanel4)
        Me._SSTab3_TabPage4.Controls.Add(Me.Checkrester)
        Me._SSTab3_TabPage4.Controls.Add(Me.CheckAantefocus)
        Me._SSTab3_TabPage4.Controls.Add(Me._CheckAanteo_0)
        Me._SSTab3_TabPage4.Controls.Add(Me._CheckAanteo_1)
        Me._SSTab3_TabPage4.Name = "_SSTab3_TabPage4"
        Me._SSTab3_TabPage4.Size = New System.Drawing.Size(260, 339)
        Me._SSTab3_TabPage4.Text = "SSTab3_TabPage4"
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage1)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage2)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage3)
        Me.SSTab3.Controls.Add(Me._SSTab3_TabPage4)
        Me.SSTab3.Location = New System.Drawing.Point(8, 8)
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.Size = New System.Drawing.Size(996, 503)
        '
        '_RichTextBoxsep_2
        '
        Me._RichTextBoxsep_2.Location = New System.Drawing.Point(6, 20)
        Me._RichTextBoxsep_2.Name = "_RichTextBoxsep_2"
        Me._RichTextBoxsep_2.Size = New System.Drawing.Size(260, 90)
        '
        '_RichTextBoxsep_1
        '
        Me._RichTextBoxsep_1.Location = New System.Drawing.Point(6, 114)
        Me._RichTextBoxsep_1.Name = "_RichTextBoxsep_1"
        Me._RichTextBoxsep_1.Size = New System.Drawing.Size(260, 90)
        '
        'SSCommand3
        '
        Me.SSCommand3.Location = New System.Drawing.Point(6, 208)
        Me.SSCommand3.Name = "SSCommand3"
        Me.SSCommand3.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand3.Text = "SSCommand3"
        '
        'SSCommand8
        '
        Me.SSCommand8.Location = New System.Drawing.Point(6, 237)
        Me.SSCommand8.Name = "SSCommand8"
        Me.SSCommand8.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand8.Text = "SSCommand8"
        '
        'SSCommand9
        '
        Me.SSCommand9.Location = New System.Drawing.Point(6, 266)
        Me.SSCommand9.Name = "SSCommand9"
        Me.SSCommand9.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand9.Text = "SSCommand9"
        '
        'SSCommand10
        '
        Me.SSCommand10.Location = New System.Drawing.Point(6, 295)
        Me.SSCommand10.Name = "SSCommand10"
        Me.SSCommand10.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand10.Text = "SSCommand10"
        '
        'SSCommand11
        '
        Me.SSCommand11.Location = New System.Drawing.Point(6, 324)
        Me.SSCommand11.Name = "SSCommand11"
        Me.SSCommand11.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand11.Text = "SSCommand11"
        '
        'SSCommand12
        '
        Me.SSCommand12.Location = New System.Drawing.Point(6, 353)
        Me.SSCommand12.Name = "SSCommand12"
        Me.SSCommand12.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand12.Text = "SSCommand12"
        '
        'SSCommand13
        '
        Me.SSCommand13.Location = New System.Drawing.Point(6, 382)
        Me.SSCommand13.Name = "SSCommand13"
        Me.SSCommand13.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand13.Text = "SSCommand13"
        '
        'SSCommand14
        '
        Me.SSCommand14.Location = New System.Drawing.Point(274, 20)
        Me.SSCommand14.Name = "SSCommand14"
        Me.SSCommand14.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand14.Text = "SSCommand14"
        '
        'btspacemoin
        '
        Me.btspacemoin.Location = New System.Drawing.Point(274, 49)
        Me.btspacemoin.Name = "btspacemoin"
        Me.btspacemoin.Size = New System.Drawing.Size(110, 25)
        Me.btspacemoin.Text = "btspacemoin"
        '
        'btspaceplus
        '
        Me.btspaceplus.Location = New System.Drawing.Point(274, 78)
        Me.btspaceplus.Name = "btspaceplus"
        Me.btspaceplus.Size = New System.Drawing.Size(110, 25)
        Me.btspaceplus.Text = "btspaceplus"
        '
        'SSCommand6
        '
        Me.SSCommand6.Location = New System.Drawing.Point(274, 107)
        Me.SSCommand6.Name = "SSCommand6"
        Me.SSCommand6.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand6.Text = "SSCommand6"
        '
        'SSCommand4
        '
        Me.SSCommand4.Location = New System.Drawing.Point(274, 136)
        Me.SSCommand4.Name = "SSCommand4"
        Me.SSCommand4.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand4.Text = "SSCommand4"
        '
        'SSCommand2
        '
        Me.SSCommand2.Location = New System.Drawing.Point(274, 165)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand2.Text = "SSCommand2"
        '
        'SSCommand_police
        '
        Me.SSCommand_police.Location = New System.Drawing.Point(274, 194)
        Me.SSCommand_police.Name = "SSCommand_police"
        Me.SSCommand_police.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand_police.Text = "SSCommand_police"
        '
        'sCommand1
        '
        Me.sCommand1.Location = New System.Drawing.Point(274, 223)
        Me.sCommand1.Name = "sCommand1"
        Me.sCommand1.Size = New System.Drawing.Size(110, 25)
        Me.sCommand1.Text = "sCommand1"
        '
        'SSCommand5
        '
        Me.SSCommand5.Location = New System.Drawing.Point(274, 252)
        Me.SSCommand5.Name = "SSCommand5"
        Me.SSCommand5.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand5.Text = "SSCommand5"
        '
        'SSCommand1
        '
        Me.SSCommand1.Location = New System.Drawing.Point(274, 281)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand1.Text = "SSCommand1"
        '
        'SSCommand7
        '
        Me.SSCommand7.Location = New System.Drawing.Point(274, 310)
        Me.SSCommand7.Name = "SSCommand7"
        Me.SSCommand7.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand7.Text = "SSCommand7"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(274, 339)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 17)
        Me.Label17.Text = "Label17"
        '
        'GroupBoxOrdonnanceType
        '
        Me.GroupBoxOrdonnanceType.Controls.Add(Me._RichTextBoxsep_2)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me._RichTextBoxsep_1)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand3)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand8)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand9)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand10)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand11)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand12)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand13)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand14)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.btspacemoin)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.btspaceplus)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand6)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand4)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand2)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand_police)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.sCommand1)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand5)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand1)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.SSCommand7)
        Me.GroupBoxOrdonnanceType.Controls.Add(Me.Label17)
        Me.GroupBoxOrdonnanceType.Location = New System.Drawing.Point(1012, 8)
        Me.GroupBoxOrdonnanceType.Name = "GroupBoxOrdonnanceType"
        Me.GroupBoxOrdonnanceType.Size = New System.Drawing.Size(452, 417)
        Me.GroupBoxOrdonnanceType.Text = "GroupBoxOrdonnanceType"
        '
        'CheckBox_ActiverListeOrdo
        '
        Me.CheckBox_ActiverListeOrdo.Location = New System.Drawing.Point(8, 400)
        Me.CheckBox_ActiverListeOrdo.Name = "CheckBox_ActiverListeOrdo"
        Me.CheckBox_ActiverListeOrdo.Size = New System.Drawing.Size(200, 20)
        Me.CheckBox_ActiverListeOrdo.Text = "CheckBox_ActiverListeOrdo"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Label10"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 17)
        Me.Label2.Text = "Label2"
        '
        'ButtonOrdoSuppr
        '
        Me.ButtonOrdoSuppr.Location = New System.Drawing.Point(6, 70)
        Me.ButtonOrdoSuppr.Name = "ButtonOrdoSuppr"
        Me.ButtonOrdoSuppr.Size = New System.Drawing.Size(110, 25)
        Me.ButtonOrdoSuppr.Text = "ButtonOrdoSuppr"
        '
        'ButtonOrdoNew
        '
        Me.ButtonOrdoNew.Location = New System.Drawing.Point(6, 99)
        Me.ButtonOrdoNew.Name = "ButtonOrdoNew"
        Me.ButtonOrdoNew.Size = New System.Drawing.Size(110, 25)
        Me.ButtonOrdoNew.Text = "ButtonOrdoNew"
        '
        'ButtonOrdoModif
        '
        Me.ButtonOrdoModif.Location = New System.Drawing.Point(6, 128)
        Me.ButtonOrdoModif.Name = "ButtonOrdoModif"
        Me.ButtonOrdoModif.Size = New System.Drawing.Size(110, 25)
        Me.ButtonOrdoModif.Text = "ButtonOrdoModif"
        '
        'Button_SelectOrdoALD
        '
        Me.Button_SelectOrdoALD.Location = New System.Drawing.Point(6, 157)
        Me.Button_SelectOrdoALD.Name = "Button_SelectOrdoALD"
        Me.Button_SelectOrdoALD.Size = New System.Drawing.Size(110, 25)
        Me.Button_SelectOrdoALD.Text = "Button_SelectOrdoALD"
        '
        'ButtonOrdoSimpleALD
        '
        Me.ButtonOrdoSimpleALD.Location = New System.Drawing.Point(6, 186)
        Me.ButtonOrdoSimpleALD.Name = "ButtonOrdoSimpleALD"
        Me.ButtonOrdoSimpleALD.Size = New System.Drawing.Size(110, 25)
        Me.ButtonOrdoSimpleALD.Text = "ButtonOrdoSimpleALD"
        '
        'Button_SelectOrdo
        '
        Me.Button_SelectOrdo.Location = New System.Drawing.Point(6, 215)
        Me.Button_SelectOrdo.Name = "Button_SelectOrdo"
        Me.Button_SelectOrdo.Size = New System.Drawing.Size(110, 25)
        Me.Button_SelectOrdo.Text = "Button_SelectOrdo"
        '
        'ButtonOrdoSimple
        '
        Me.ButtonOrdoSimple.Location = New System.Drawing.Point(6, 244)
        Me.ButtonOrdoSimple.Name = "ButtonOrdoSimple"
        Me.ButtonOrdoSimple.Size = New System.Drawing.Size(110, 25)
        Me.ButtonOrdoSimple.Text = "ButtonOrdoSimple"
        '
        'ListViewOrdoType
        '
        Me.ListViewOrdoType.Location = New System.Drawing.Point(6, 273)
        Me.ListViewOrdoType.Name = "ListViewOrdoType"
        Me.ListViewOrdoType.Size = New System.Drawing.Size(320, 150)
        Me.ListViewOrdoType.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListViewOrdoType.View = System.Windows.Forms.View.Details
        '
        'CheckBox_NumEpresc
        '
        Me.CheckBox_NumEpresc.Location = New System.Drawing.Point(334, 4)
        Me.CheckBox_NumEpresc.Name = "CheckBox_NumEpresc"
        Me.CheckBox_NumEpresc.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox_NumEpresc.Text = "CheckBox_NumEpresc"
        '
        'Button_editer
        '
        Me.Button_editer.Location = New System.Drawing.Point(334, 28)
        Me.Button_editer.Name = "Button_editer"
        Me.Button_editer.Size = New System.Drawing.Size(110, 25)
        Me.Button_editer.Text = "Button_editer"
        '
        'CheckBox_RGPD
        '
        Me.CheckBox_RGPD.Location = New System.Drawing.Point(334, 57)
        Me.CheckBox_RGPD.Name = "CheckBox_RGPD"
        Me.CheckBox_RGPD.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox_RGPD.Text = "CheckBox_RGPD"
        '
        'TextBoxRGPD
        '
        Me.TextBoxRGPD.Location = New System.Drawing.Point(334, 81)
        Me.TextBoxRGPD.Name = "TextBoxRGPD"
        Me.TextBoxRGPD.Size = New System.Drawing.Size(170, 20)
        '
        'TextBoxMedEx
        '
        Me.TextBoxMedEx.Location = New System.Drawing.Point(334, 105)
        Me.TextBoxMedEx.Name = "TextBoxMedEx"
        Me.TextBoxMedEx.Size = New System.Drawing.Size(170, 20)
        '
        'Button_editermedex
        '
        Me.Button_editermedex.Location = New System.Drawing.Point(334, 129)
        Me.Button_editermedex.Name = "Button_editermedex"
        Me.Button_editermedex.Size = New System.Drawing.Size(110, 25)
        Me.Button_editermedex.Text = "Button_editermedex"
        '
        'Label1_medex
        '
        Me.Label1_medex.Location = New System.Drawing.Point(334, 158)
        Me.Label1_medex.Name = "Label1_medex"
        Me.Label1_medex.Size = New System.Drawing.Size(170, 17)
        Me.Label1_medex.Text = "Label1_medex"
        '
        'Shape1
        '
        Me.Shape1.Controls.Add(Me.Label10)
        Me.Shape1.Controls.Add(Me.Label2)
        Me.Shape1.Controls.Add(Me.ButtonOrdoSuppr)
        Me.Shape1.Controls.Add(Me.ButtonOrdoNew)
        Me.Shape1.Controls.Add(Me.ButtonOrdoModif)
        Me.Shape1.Controls.Add(Me.Button_SelectOrdoALD)
        Me.Shape1.Controls.Add(Me.ButtonOrdoSimpleALD)
        Me.Shape1.Controls.Add(Me.Button_SelectOrdo)
        Me.Shape1.Controls.Add(Me.ButtonOrdoSimple)
        Me.Shape1.Controls.Add(Me.ListViewOrdoType)
        Me.Shape1.Controls.Add(Me.CheckBox_NumEpresc)
        Me.Shape1.Controls.Add(Me.Button_editer)
        Me.Shape1.Controls.Add(Me.CheckBox_RGPD)
        Me.Shape1.Controls.Add(Me.TextBoxRGPD)
        Me.Shape1.Controls.Add(Me.TextBoxMedEx)
        Me.Shape1.Controls.Add(Me.Button_editermedex)
        Me.Shape1.Controls.Add(Me.Label1_medex)
        Me.Shape1.Location = New System.Drawing.Point(1472, 8)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(572, 433)
        '
        'shapesep
        '
        Me.shapesep.Location = New System.Drawing.Point(1472, 445)
        Me.shapesep.Name = "shapesep"
        Me.shapesep.Size = New System.Drawing.Size(200, 60)
        '
        'Check_bt_location_top
        '
        Me.Check_bt_location_top.Location = New System.Drawing.Point(1472, 509)
        Me.Check_bt_location_top.Name = "Check_bt_location_top"
        Me.Check_bt_location_top.Size = New System.Drawing.Size(230, 20)
        Me.Check_bt_location_top.Text = "Check_bt_location_top"
        '
        'cbImpDirecte
        '
        Me.cbImpDirecte.Location = New System.Drawing.Point(2052, 8)
        Me.cbImpDirecte.Name = "cbImpDirecte"
        Me.cbImpDirecte.Size = New System.Drawing.Size(230, 20)
        Me.cbImpDirecte.Text = "cbImpDirecte"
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
        'formparamordo
        '
        ' Wider than a screen: the window keeps a screen's width and scrolls to the rest.
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1260, 541)
        Me.Controls.Add(Me.SSTab3)
        Me.Controls.Add(Me.GroupBoxOrdonnanceType)
        Me.Controls.Add(Me.Shape1)
        Me.Controls.Add(Me.shapesep)
        Me.Controls.Add(Me.Check_bt_location_top)
        Me.Controls.Add(Me.cbImpDirecte)
        Me.Name = "formparamordo"
        Me.shapesep.ResumeLayout(False)
        Me.Shape1.ResumeLayout(False)
        Me.GroupBoxOrdonnanceType.ResumeLayout(False)
        Me.SSTab3.ResumeLayout(False)
        Me._SSTab3_TabPage4.ResumeLayout(False)
        Me.SSPanel4.ResumeLayout(False)
        Me._SSTab3_TabPage3.ResumeLayout(False)
        Me.SSPanel13.ResumeLayout(False)
        Me.SSPanel1.ResumeLayout(False)
        Me._SSTab3_TabPage2.ResumeLayout(False)
        Me.SSFrame4.ResumeLayout(False)
        Me._SSTab3_TabPage1.ResumeLayout(False)
        Me._SSTab3_TabPage0.ResumeLayout(False)
        Me.frame3.ResumeLayout(False)
        Me.SSFrame1.ResumeLayout(False)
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
