Partial Class FormparamEtete

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label31 = New Label()
        Me.Label32 = New Label()
        Me._PanelETT_14 = New Button()
        Me._PanelETT_13 = New Button()
        Me._PanelETT_12 = New Button()
        Me._PanelETT_11 = New Button()
        Me._PanelETT_10 = New Button()
        Me._PanelETT_9 = New Button()
        Me._PanelETT_8 = New Button()
        Me._PanelETT_7 = New Button()
        Me._PanelETT_6 = New Button()
        Me._PanelETT_5 = New Button()
        Me._PanelETT_4 = New Button()
        Me._PanelETT_3 = New Button()
        Me._PanelETT_2 = New Button()
        Me._PanelETT_1 = New Button()
        Me._PanelETT_0 = New Button()
        Me.SSCommand7 = New Button()
        Me.SSCommand8 = New Button()
        Me.SSCommand9 = New Button()
        Me.Check_impRTF = New CheckBox()
        Me.Command19 = New Button()
        Me.Combo5 = New ComboBox()
        Me.SSCommand5 = New Button()
        Me.SSCommand1 = New Button()
        Me.SSCommand6 = New Button()
        Me.SSCommand4 = New Button()
        Me.SSCommand3 = New Button()
        Me.Label40 = New Label()
        Me.SSPanel11 = New Panel()
        Me._sstab1_TabPage0 = New TabPage()
        Me.Command4 = New Button()
        Me._SSOption1_3 = New RadioButton()
        Me._SSOption1_2 = New RadioButton()
        Me._SSOption1_1 = New RadioButton()
        Me._SSOption1_0 = New RadioButton()
        Me._SSOption1_4 = New RadioButton()
        Me.Frame5 = New GroupBox()
        Me.CheckimpO = New CheckBox()
        Me.CheckimpC = New CheckBox()
        Me.Option7 = New RadioButton()
        Me.Option6 = New RadioButton()
        Me._SSPanel5_0 = New Panel()
        Me.Option9 = New RadioButton()
        Me.Option8 = New RadioButton()
        Me._SSPanel5_1 = New Panel()
        Me.Option11 = New RadioButton()
        Me.Option10 = New RadioButton()
        Me._SSPanel5_2 = New System.Windows.Forms.Panel()
        Me.Option13 = New System.Windows.Forms.RadioButton()
        Me.Option12 = New System.Windows.Forms.RadioButton()
        Me._SSPanel5_3 = New System.Windows.Forms.Panel()
        Me.Option16 = New System.Windows.Forms.RadioButton()
        Me.Option17 = New System.Windows.Forms.RadioButton()
        Me._SSPanel5_4 = New System.Windows.Forms.Panel()
        Me.Option20 = New System.Windows.Forms.RadioButton()
        Me.Option19 = New System.Windows.Forms.RadioButton()
        Me.Option18 = New System.Windows.Forms.RadioButton()
        Me._SSPanel5_5 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me._sstab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.OptionAcourrier = New System.Windows.Forms.RadioButton()
        Me.OptionScourrier = New System.Windows.Forms.RadioButton()
        Me._SSPanel5_6 = New System.Windows.Forms.Panel()
        Me.CheckCourrierdef = New System.Windows.Forms.CheckBox()
        Me.Checktitrecourrier = New System.Windows.Forms.CheckBox()
        Me.Combo21 = New System.Windows.Forms.ComboBox()
        Me.Checkcourrierassis = New System.Windows.Forms.CheckBox()
        Me.Checkcourriersaisie = New System.Windows.Forms.CheckBox()
        Me.TextTitre = New System.Windows.Forms.TextBox()
        Me.Checkgenerer = New System.Windows.Forms.CheckBox()
        Me.Checkcreersipas = New System.Windows.Forms.CheckBox()
        Me.TextMotif = New System.Windows.Forms.TextBox()
        Me.Checkcreersyste = New System.Windows.Forms.CheckBox()
        Me._sstab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.OptionScro = New System.Windows.Forms.RadioButton()
        Me.OptionAcro = New System.Windows.Forms.RadioButton()
        Me._SSPanel5_7 = New System.Windows.Forms.Panel()
        Me.Checkcrodef = New System.Windows.Forms.CheckBox()
        Me.Checktitrecro = New System.Windows.Forms.CheckBox()
        Me.Combo22 = New System.Windows.Forms.ComboBox()
        Me.Checkcroassis = New System.Windows.Forms.CheckBox()
        Me.Checkcrosaisie = New System.Windows.Forms.CheckBox()
        Me.Checkgenerer2 = New System.Windows.Forms.CheckBox()
        Me.TextTitre2 = New System.Windows.Forms.TextBox()
        Me.Checkcreersyste2 = New System.Windows.Forms.CheckBox()
        Me.TextMotif2 = New System.Windows.Forms.TextBox()
        Me.Checkcreersipas2 = New System.Windows.Forms.CheckBox()
        Me._Text3_3 = New System.Windows.Forms.TextBox()
        Me._Text3_2 = New System.Windows.Forms.TextBox()
        Me._Text3_1 = New System.Windows.Forms.TextBox()
        Me._Text3_0 = New System.Windows.Forms.TextBox()
        Me.SSCheck1 = New System.Windows.Forms.CheckBox()
        Me._Label7_2 = New System.Windows.Forms.Label()
        Me._Label7_1 = New System.Windows.Forms.Label()
        Me._Label7_0 = New System.Windows.Forms.Label()
        Me.FrameName = New System.Windows.Forms.GroupBox()
        Me._sstab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Checkcertifdef = New System.Windows.Forms.CheckBox()
        Me.Checkcreersyste3 = New System.Windows.Forms.CheckBox()
        Me.TextMotif3 = New System.Windows.Forms.TextBox()
        Me.Checkcreersipas3 = New System.Windows.Forms.CheckBox()
        Me._sstab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label_type = New System.Windows.Forms.Label()
        Me.Checkcorresdef = New System.Windows.Forms.CheckBox()
        Me.Checkcreersyste4 = New System.Windows.Forms.CheckBox()
        Me.TextMotif4 = New System.Windows.Forms.TextBox()
        Me.Checkcreersipas4 = New System.Windows.Forms.CheckBox()
        Me.Text43 = New System.Windows.Forms.TextBox()
        Me.btpar = New System.Windows.Forms.Button()
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me.Combo_type = New System.Windows.Forms.ComboBox()
        Me._sstab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me._sstab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.sstab1 = New System.Windows.Forms.TabControl()
        Me.fraSample4 = New System.Windows.Forms.GroupBox()
        Me._picOptions_3 = New System.Windows.Forms.Panel()
        Me.fraSample3 = New System.Windows.Forms.GroupBox()
        Me._picOptions_2 = New System.Windows.Forms.Panel()
        Me.fraSample2 = New System.Windows.Forms.GroupBox()
        Me._picOptions_1 = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OptionAcorres = New System.Windows.Forms.RadioButton()
        Me.OptionScorres = New System.Windows.Forms.RadioButton()
        Me.Label_fond = New System.Windows.Forms.Label()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.RTB7 = New System.Windows.Forms.RichTextBox()
        Me.RTB6 = New System.Windows.Forms.RichTextBox()
        Me.RTB14 = New System.Windows.Forms.RichTextBox()
        Me.RTB13 = New System.Windows.Forms.RichTextBox()
        Me.RTB12 = New System.Windows.Forms.RichTextBox()
        Me.RTB11 = New System.Windows.Forms.RichTextBox()
        Me.RTB10 = New System.Windows.Forms.RichTextBox()
        Me.RTB9 = New System.Windows.Forms.RichTextBox()
        Me.RTB8 = New System.Windows.Forms.RichTextBox()
        Me.RTB5 = New System.Windows.Forms.RichTextBox()
        Me.RTB4 = New System.Windows.Forms.RichTextBox()
        Me.RTB3 = New System.Windows.Forms.RichTextBox()
        Me.RTB2 = New System.Windows.Forms.RichTextBox()
        Me.RTB1 = New System.Windows.Forms.RichTextBox()
        Me.RTB0 = New System.Windows.Forms.RichTextBox()
        Me.BtColor = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me.text_R_Courrier = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.text_R_CRO = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbWIA = New System.Windows.Forms.CheckBox()
        Me.cbINSAutoCourrier = New System.Windows.Forms.CheckBox()
        Me.CheckNomFichier = New System.Windows.Forms.CheckBox()
        Me._sstab1_TabPage7 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.btarchive = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBoxLexique = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label7 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.SSOption1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.SSPanel5 = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.Text3 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.SSPanel11.SuspendLayout()
        Me._sstab1_TabPage0.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._SSPanel5_0.SuspendLayout()
        Me._SSPanel5_1.SuspendLayout()
        Me._SSPanel5_2.SuspendLayout()
        Me._SSPanel5_3.SuspendLayout()
        Me._SSPanel5_4.SuspendLayout()
        Me._SSPanel5_5.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me._sstab1_TabPage1.SuspendLayout()
        Me._SSPanel5_6.SuspendLayout()
        Me._sstab1_TabPage2.SuspendLayout()
        Me._SSPanel5_7.SuspendLayout()
        Me.FrameName.SuspendLayout()
        Me._sstab1_TabPage3.SuspendLayout()
        Me._sstab1_TabPage4.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me._sstab1_TabPage5.SuspendLayout()
        Me._sstab1_TabPage6.SuspendLayout()
        Me.sstab1.SuspendLayout()
        Me.fraSample4.SuspendLayout()
        Me._picOptions_3.SuspendLayout()
        Me.fraSample3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me.fraSample2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._sstab1_TabPage7.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(6, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(170, 17)
        Me.Label31.Text = "Label31"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(170, 17)
        Me.Label32.Text = "Label32"
        '
        '_PanelETT_14
        '
        Me._PanelETT_14.Location = New System.Drawing.Point(6, 46)
        Me._PanelETT_14.Name = "_PanelETT_14"
        Me._PanelETT_14.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_14.Text = "PanelETT_14"
        '
        '_PanelETT_13
        '
        Me._PanelETT_13.Location = New System.Drawing.Point(6, 75)
        Me._PanelETT_13.Name = "_PanelETT_13"
        Me._PanelETT_13.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_13.Text = "PanelETT_13"
        '
        '_PanelETT_12
        '
        Me._PanelETT_12.Location = New System.Drawing.Point(6, 104)
        Me._PanelETT_12.Name = "_PanelETT_12"
        Me._PanelETT_12.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_12.Text = "PanelETT_12"
        '
        '_PanelETT_11
        '
        Me._PanelETT_11.Location = New System.Drawing.Point(6, 133)
        Me._PanelETT_11.Name = "_PanelETT_11"
        Me._PanelETT_11.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_11.Text = "PanelETT_11"
        '
        '_PanelETT_10
        '
        Me._PanelETT_10.Location = New System.Drawing.Point(6, 162)
        Me._PanelETT_10.Name = "_PanelETT_10"
        Me._PanelETT_10.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_10.Text = "PanelETT_10"
        '
        '_PanelETT_9
        '
        Me._PanelETT_9.Location = New System.Drawing.Point(6, 191)
        Me._PanelETT_9.Name = "_PanelETT_9"
        Me._PanelETT_9.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_9.Text = "PanelETT_9"
        '
        '_PanelETT_8
        '
        Me._PanelETT_8.Location = New System.Drawing.Point(6, 220)
        Me._PanelETT_8.Name = "_PanelETT_8"
        Me._PanelETT_8.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_8.Text = "PanelETT_8"
        '
        '_PanelETT_7
        '
        Me._PanelETT_7.Location = New System.Drawing.Point(6, 249)
        Me._PanelETT_7.Name = "_PanelETT_7"
        Me._PanelETT_7.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_7.Text = "PanelETT_7"
        '
        '_PanelETT_6
        '
        Me._PanelETT_6.Location = New System.Drawing.Point(6, 278)
        Me._PanelETT_6.Name = "_PanelETT_6"
        Me._PanelETT_6.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_6.Text = "PanelETT_6"
        '
        '_PanelETT_5
        '
        Me._PanelETT_5.Location = New System.Drawing.Point(6, 307)
        Me._PanelETT_5.Name = "_PanelETT_5"
        Me._PanelETT_5.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_5.Text = "PanelETT_5"
        '
        '_PanelETT_4
        '
        Me._PanelETT_4.Location = New System.Drawing.Point(6, 336)
        Me._PanelETT_4.Name = "_PanelETT_4"
        Me._PanelETT_4.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_4.Text = "PanelETT_4"
        '
        '_PanelETT_3
        '
        Me._PanelETT_3.Location = New System.Drawing.Point(6, 365)
        Me._PanelETT_3.Name = "_PanelETT_3"
        Me._PanelETT_3.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_3.Text = "PanelETT_3"
        '
        '_PanelETT_2
        '
        Me._PanelETT_2.Location = New System.Drawing.Point(6, 394)
        Me._PanelETT_2.Name = "_PanelETT_2"
        Me._PanelETT_2.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_2.Text = "PanelETT_2"
        '
        '_PanelETT_1
        '
        Me._PanelETT_1.Location = New System.Drawing.Point(184, 4)
        Me._PanelETT_1.Name = "_PanelETT_1"
        Me._PanelETT_1.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_1.Text = "PanelETT_1"
        '
        '_PanelETT_0
        '
        Me._PanelETT_0.Location = New System.Drawing.Point(184, 33)
        Me._PanelETT_0.Name = "_PanelETT_0"
        Me._PanelETT_0.Size = New System.Drawing.Size(110, 25)
        Me._PanelETT_0.Text = "PanelETT_0"
        '
        'SSCommand7
        '
        Me.SSCommand7.Location = New System.Drawing.Point(184, 62)
        Me.SSCommand7.Name = "SSCommand7"
        Me.SSCommand7.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand7.Text = "SSCommand7"
        '
        'SSCommand8
        '
        Me.SSCommand8.Location = New System.Drawing.Point(184, 91)
        Me.SSCommand8.Name = "SSCommand8"
        Me.SSCommand8.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand8.Text = "SSCommand8"
        '
        'SSCommand9
        '
        Me.SSCommand9.Location = New System.Drawing.Point(184, 120)
        Me.SSCommand9.Name = "SSCommand9"
        Me.SSCommand9.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand9.Text = "SSCommand9"
        '
        'Check_impRTF
        '
        Me.Check_impRTF.Location = New System.Drawing.Point(184, 149)
        Me.Check_impRTF.Name = "Check_impRTF"
        Me.Check_impRTF.Size = New System.Drawing.Size(230, 20)
        Me.Check_impRTF.Text = "Check_impRTF"
        '
        'Command19
        '
        Me.Command19.Location = New System.Drawing.Point(184, 173)
        Me.Command19.Name = "Command19"
        Me.Command19.Size = New System.Drawing.Size(110, 25)
        Me.Command19.Text = "Command19"
        '
        'Combo5
        '
        Me.Combo5.Location = New System.Drawing.Point(184, 202)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(170, 21)
        '
        'SSCommand5
        '
        Me.SSCommand5.Location = New System.Drawing.Point(184, 227)
        Me.SSCommand5.Name = "SSCommand5"
        Me.SSCommand5.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand5.Text = "SSCommand5"
        '
        'SSCommand1
        '
        Me.SSCommand1.Location = New System.Drawing.Point(184, 256)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand1.Text = "SSCommand1"
        '
        'SSCommand6
        '
        Me.SSCommand6.Location = New System.Drawing.Point(184, 285)
        Me.SSCommand6.Name = "SSCommand6"
        Me.SSCommand6.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand6.Text = "SSCommand6"
        '
        'SSCommand4
        '
        Me.SSCommand4.Location = New System.Drawing.Point(184, 314)
        Me.SSCommand4.Name = "SSCommand4"
        Me.SSCommand4.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand4.Text = "SSCommand4"
        '
        'SSCommand3
        '
        Me.SSCommand3.Location = New System.Drawing.Point(184, 343)
        Me.SSCommand3.Name = "SSCommand3"
        Me.SSCommand3.Size = New System.Drawing.Size(110, 25)
        Me.SSCommand3.Text = "SSCommand3"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(184, 372)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(170, 17)
        Me.Label40.Text = "Label40"
        '
        'SSPanel11
        '
        Me.SSPanel11.Controls.Add(Me.Label31)
        Me.SSPanel11.Controls.Add(Me.Label32)
        Me.SSPanel11.Controls.Add(Me._PanelETT_14)
        Me.SSPanel11.Controls.Add(Me._PanelETT_13)
        Me.SSPanel11.Controls.Add(Me._PanelETT_12)
        Me.SSPanel11.Controls.Add(Me._PanelETT_11)
        Me.SSPanel11.Controls.Add(Me._PanelETT_10)
        Me.SSPanel11.Controls.Add(Me._PanelETT_9)
        Me.SSPanel11.Controls.Add(Me._PanelETT_8)
        Me.SSPanel11.Controls.Add(Me._PanelETT_7)
        Me.SSPanel11.Controls.Add(Me._PanelETT_6)
        Me.SSPanel11.Controls.Add(Me._PanelETT_5)
        Me.SSPanel11.Controls.Add(Me._PanelETT_4)
        Me.SSPanel11.Controls.Add(Me._PanelETT_3)
        Me.SSPanel11.Controls.Add(Me._PanelETT_2)
        Me.SSPanel11.Controls.Add(Me._PanelETT_1)
        Me.SSPanel11.Controls.Add(Me._PanelETT_0)
        Me.SSPanel11.Controls.Add(Me.SSCommand7)
        Me.SSPanel11.Controls.Add(Me.SSCommand8)
        Me.SSPanel11.Controls.Add(Me.SSCommand9)
        Me.SSPanel11.Controls.Add(Me.Check_impRTF)
        Me.SSPanel11.Controls.Add(Me.Command19)
        Me.SSPanel11.Controls.Add(Me.Combo5)
        Me.SSPanel11.Controls.Add(Me.SSCommand5)
        Me.SSPanel11.Controls.Add(Me.SSCommand1)
        Me.SSPanel11.Controls.Add(Me.SSCommand6)
        Me.SSPanel11.Controls.Add(Me.SSCommand4)
        Me.SSPanel11.Controls.Add(Me.SSCommand3)
        Me.SSPanel11.Controls.Add(Me.Label40)
        Me.SSPanel11.Controls.Add(Me.BtColor)
        Me.SSPanel11.Location = New System.Drawing.Point(8, 8)
        Me.SSPanel11.Name = "SSPanel11"
        Me.SSPanel11.Size = New System.Drawing.Size(422, 429)
        '
        '_sstab1_TabPage0
        '
        Me._sstab1_TabPage0.Controls.Add(Me.SSPanel11)
        ' The letterhead's lines t0..t14, one under the other beside their tools.
        Me._sstab1_TabPage0.Controls.Add(Me.RTB0)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB1)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB2)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB3)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB4)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB5)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB6)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB7)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB8)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB9)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB10)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB11)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB12)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB13)
        Me._sstab1_TabPage0.Controls.Add(Me.RTB14)
        Me._sstab1_TabPage0.Name = "_sstab1_TabPage0"
        Me._sstab1_TabPage0.Size = New System.Drawing.Size(438, 449)
        Me._sstab1_TabPage0.Text = "sstab1_TabPage0"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(6, 20)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(110, 25)
        Me.Command4.Text = "Command4"
        '
        '_SSOption1_3
        '
        Me._SSOption1_3.Location = New System.Drawing.Point(6, 49)
        Me._SSOption1_3.Name = "_SSOption1_3"
        Me._SSOption1_3.Size = New System.Drawing.Size(210, 20)
        Me._SSOption1_3.Text = "SSOption1_3"
        '
        '_SSOption1_2
        '
        Me._SSOption1_2.Location = New System.Drawing.Point(6, 73)
        Me._SSOption1_2.Name = "_SSOption1_2"
        Me._SSOption1_2.Size = New System.Drawing.Size(210, 20)
        Me._SSOption1_2.Text = "SSOption1_2"
        '
        '_SSOption1_1
        '
        Me._SSOption1_1.Location = New System.Drawing.Point(6, 97)
        Me._SSOption1_1.Name = "_SSOption1_1"
        Me._SSOption1_1.Size = New System.Drawing.Size(210, 20)
        Me._SSOption1_1.Text = "SSOption1_1"
        '
        '_SSOption1_0
        '
        Me._SSOption1_0.Location = New System.Drawing.Point(6, 121)
        Me._SSOption1_0.Name = "_SSOption1_0"
        Me._SSOption1_0.Size = New System.Drawing.Size(210, 20)
        Me._SSOption1_0.Text = "SSOption1_0"
        '
        '_SSOption1_4
        '
        Me._SSOption1_4.Location = New System.Drawing.Point(6, 145)
        Me._SSOption1_4.Name = "_SSOption1_4"
        Me._SSOption1_4.Size = New System.Drawing.Size(210, 20)
        Me._SSOption1_4.Text = "SSOption1_4"
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.Command4)
        Me.Frame5.Controls.Add(Me._SSOption1_3)
        Me.Frame5.Controls.Add(Me._SSOption1_2)
        Me.Frame5.Controls.Add(Me._SSOption1_1)
        Me.Frame5.Controls.Add(Me._SSOption1_0)
        Me.Frame5.Controls.Add(Me._SSOption1_4)
        Me.Frame5.Location = New System.Drawing.Point(8, 8)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(224, 175)
        Me.Frame5.Text = "Frame5"
        '
        'CheckimpO
        '
        Me.CheckimpO.Location = New System.Drawing.Point(6, 4)
        Me.CheckimpO.Name = "CheckimpO"
        Me.CheckimpO.Size = New System.Drawing.Size(230, 20)
        Me.CheckimpO.Text = "CheckimpO"
        '
        'CheckimpC
        '
        Me.CheckimpC.Location = New System.Drawing.Point(6, 28)
        Me.CheckimpC.Name = "CheckimpC"
        Me.CheckimpC.Size = New System.Drawing.Size(230, 20)
        Me.CheckimpC.Text = "CheckimpC"
        '
        'Option7
        '
        Me.Option7.Location = New System.Drawing.Point(6, 52)
        Me.Option7.Name = "Option7"
        Me.Option7.Size = New System.Drawing.Size(210, 20)
        Me.Option7.Text = "Option7"
        '
        'Option6
        '
        Me.Option6.Location = New System.Drawing.Point(6, 76)
        Me.Option6.Name = "Option6"
        Me.Option6.Size = New System.Drawing.Size(210, 20)
        Me.Option6.Text = "Option6"
        '
        '_SSPanel5_0
        '
        Me._SSPanel5_0.Controls.Add(Me.CheckimpO)
        Me._SSPanel5_0.Controls.Add(Me.CheckimpC)
        Me._SSPanel5_0.Controls.Add(Me.Option7)
        Me._SSPanel5_0.Controls.Add(Me.Option6)
        Me._SSPanel5_0.Location = New System.Drawing.Point(8, 187)
        Me._SSPanel5_0.Name = "_SSPanel5_0"
        Me._SSPanel5_0.Size = New System.Drawing.Size(244, 106)
        '
        'Option9
        '
        Me.Option9.Location = New System.Drawing.Point(6, 4)
        Me.Option9.Name = "Option9"
        Me.Option9.Size = New System.Drawing.Size(210, 20)
        Me.Option9.Text = "Option9"
        '
        'Option8
        '
        Me.Option8.Location = New System.Drawing.Point(6, 28)
        Me.Option8.Name = "Option8"
        Me.Option8.Size = New System.Drawing.Size(210, 20)
        Me.Option8.Text = "Option8"
        '
        '_SSPanel5_1
        '
        Me._SSPanel5_1.Controls.Add(Me.Option9)
        Me._SSPanel5_1.Controls.Add(Me.Option8)
        Me._SSPanel5_1.Location = New System.Drawing.Point(8, 297)
        Me._SSPanel5_1.Name = "_SSPanel5_1"
        Me._SSPanel5_1.Size = New System.Drawing.Size(224, 58)
        '
        'Option11
        '
        Me.Option11.Location = New System.Drawing.Point(6, 4)
        Me.Option11.Name = "Option11"
        Me.Option11.Size = New System.Drawing.Size(210, 20)
        Me.Option11.Text = "Option11"
        '
        'Option10
        '
        Me.Option10.Location = New System.Drawing.Point(6, 28)
        Me.Option10.Name = "Option10"
        Me.Option10.Size = New System.Drawing.Size(210, 20)
        Me.Option10.Text = "Option10"
        '
        '_SSPanel5_2
        '
        Me._SSPanel5_2.Controls.Add(Me.Option11)
        Me._SSPanel5_2.Controls.Add(Me.Option10)
        Me._SSPanel5_2.Location = New System.Drawing.Point(8, 359)
        Me._SSPanel5_2.Name = "_SSPanel5_2"
        Me._SSPanel5_2.Size = New System.Drawing.Size(224, 58)
        '
        'Option13
        '
        Me.Option13.Location = New System.Drawing.Point(6, 4)
        Me.Option13.Name = "Option13"
        Me.Option13.Size = New System.Drawing.Size(210, 20)
        Me.Option13.Text = "Option13"
        '
        'Option12
        '
        Me.Option12.Location = New System.Drawing.Point(6, 28)
        Me.Option12.Name = "Option12"
        Me.Option12.Size = New System.Drawing.Size(210, 20)
        Me.Option12.Text = "Option12"
        '
        '_SSPanel5_3
        '
        Me._SSPanel5_3.Controls.Add(Me.Option13)
        Me._SSPanel5_3.Controls.Add(Me.Option12)
        Me._SSPanel5_3.Location = New System.Drawing.Point(260, 8)
        Me._SSPanel5_3.Name = "_SSPanel5_3"
        Me._SSPanel5_3.Size = New System.Drawing.Size(224, 58)
        '
        'Option16
        '
        Me.Option16.Location = New System.Drawing.Point(6, 4)
        Me.Option16.Name = "Option16"
        Me.Option16.Size = New System.Drawing.Size(210, 20)
        Me.Option16.Text = "Option16"
        '
        'Option17
        '
        Me.Option17.Location = New System.Drawing.Point(6, 28)
        Me.Option17.Name = "Option17"
        Me.Option17.Size = New System.Drawing.Size(210, 20)
        Me.Option17.Text = "Option17"
        '
        '_SSPanel5_4
        '
        Me._SSPanel5_4.Controls.Add(Me.Option16)
        Me._SSPanel5_4.Controls.Add(Me.Option17)
        Me._SSPanel5_4.Location = New System.Drawing.Point(260, 70)
        Me._SSPanel5_4.Name = "_SSPanel5_4"
        Me._SSPanel5_4.Size = New System.Drawing.Size(224, 58)
        '
        'Option20
        '
        Me.Option20.Location = New System.Drawing.Point(6, 4)
        Me.Option20.Name = "Option20"
        Me.Option20.Size = New System.Drawing.Size(210, 20)
        Me.Option20.Text = "Option20"
        '
        'Option19
        '
        Me.Option19.Location = New System.Drawing.Point(6, 28)
        Me.Option19.Name = "Option19"
        Me.Option19.Size = New System.Drawing.Size(210, 20)
        Me.Option19.Text = "Option19"
        '
        'Option18
        '
        Me.Option18.Location = New System.Drawing.Point(6, 52)
        Me.Option18.Name = "Option18"
        Me.Option18.Size = New System.Drawing.Size(210, 20)
        Me.Option18.Text = "Option18"
        '
        '_SSPanel5_5
        '
        Me._SSPanel5_5.Controls.Add(Me.Option20)
        Me._SSPanel5_5.Controls.Add(Me.Option19)
        Me._SSPanel5_5.Controls.Add(Me.Option18)
        Me._SSPanel5_5.Location = New System.Drawing.Point(260, 132)
        Me._SSPanel5_5.Name = "_SSPanel5_5"
        Me._SSPanel5_5.Size = New System.Drawing.Size(224, 82)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(170, 17)
        Me.Label27.Text = "Label27"
        '
        'Frame8
        '
        Me.Frame8.Controls.Add(Me.Label27)
        Me.Frame8.Location = New System.Drawing.Point(260, 218)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(184, 47)
        Me.Frame8.Text = "Frame8"
        '
        '_sstab1_TabPage1
        '
        Me._sstab1_TabPage1.Controls.Add(Me.Frame5)
        Me._sstab1_TabPage1.Controls.Add(Me._SSPanel5_0)
        Me._sstab1_TabPage1.Controls.Add(Me._SSPanel5_1)
        Me._sstab1_TabPage1.Controls.Add(Me._SSPanel5_2)
        Me._sstab1_TabPage1.Controls.Add(Me._SSPanel5_3)
        Me._sstab1_TabPage1.Controls.Add(Me._SSPanel5_4)
        Me._sstab1_TabPage1.Controls.Add(Me._SSPanel5_5)
        Me._sstab1_TabPage1.Controls.Add(Me.Frame8)
        Me._sstab1_TabPage1.Name = "_sstab1_TabPage1"
        Me._sstab1_TabPage1.Size = New System.Drawing.Size(492, 429)
        Me._sstab1_TabPage1.Text = "sstab1_TabPage1"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(6, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(170, 17)
        Me.Label44.Text = "Label44"
        '
        'OptionAcourrier
        '
        Me.OptionAcourrier.Location = New System.Drawing.Point(6, 25)
        Me.OptionAcourrier.Name = "OptionAcourrier"
        Me.OptionAcourrier.Size = New System.Drawing.Size(210, 20)
        Me.OptionAcourrier.Text = "OptionAcourrier"
        '
        'OptionScourrier
        '
        Me.OptionScourrier.Location = New System.Drawing.Point(6, 49)
        Me.OptionScourrier.Name = "OptionScourrier"
        Me.OptionScourrier.Size = New System.Drawing.Size(210, 20)
        Me.OptionScourrier.Text = "OptionScourrier"
        '
        '_SSPanel5_6
        '
        Me._SSPanel5_6.Controls.Add(Me.Label44)
        Me._SSPanel5_6.Controls.Add(Me.OptionAcourrier)
        Me._SSPanel5_6.Controls.Add(Me.OptionScourrier)
        Me._SSPanel5_6.Location = New System.Drawing.Point(8, 8)
        Me._SSPanel5_6.Name = "_SSPanel5_6"
        Me._SSPanel5_6.Size = New System.Drawing.Size(224, 79)
        '
        'CheckCourrierdef
        '
        Me.CheckCourrierdef.Location = New System.Drawing.Point(8, 91)
        Me.CheckCourrierdef.Name = "CheckCourrierdef"
        Me.CheckCourrierdef.Size = New System.Drawing.Size(230, 20)
        Me.CheckCourrierdef.Text = "CheckCourrierdef"
        '
        'Checktitrecourrier
        '
        Me.Checktitrecourrier.Location = New System.Drawing.Point(8, 115)
        Me.Checktitrecourrier.Name = "Checktitrecourrier"
        Me.Checktitrecourrier.Size = New System.Drawing.Size(230, 20)
        Me.Checktitrecourrier.Text = "Checktitrecourrier"
        '
        'Combo21
        '
        Me.Combo21.Location = New System.Drawing.Point(8, 139)
        Me.Combo21.Name = "Combo21"
        Me.Combo21.Size = New System.Drawing.Size(170, 21)
        '
        'Checkcourrierassis
        '
        Me.Checkcourrierassis.Location = New System.Drawing.Point(8, 164)
        Me.Checkcourrierassis.Name = "Checkcourrierassis"
        Me.Checkcourrierassis.Size = New System.Drawing.Size(230, 20)
        Me.Checkcourrierassis.Text = "Checkcourrierassis"
        '
        'Checkcourriersaisie
        '
        Me.Checkcourriersaisie.Location = New System.Drawing.Point(8, 188)
        Me.Checkcourriersaisie.Name = "Checkcourriersaisie"
        Me.Checkcourriersaisie.Size = New System.Drawing.Size(230, 20)
        Me.Checkcourriersaisie.Text = "Checkcourriersaisie"
        '
        'TextTitre
        '
        Me.TextTitre.Location = New System.Drawing.Point(8, 212)
        Me.TextTitre.Name = "TextTitre"
        Me.TextTitre.Size = New System.Drawing.Size(170, 20)
        '
        'Checkgenerer
        '
        Me.Checkgenerer.Location = New System.Drawing.Point(8, 236)
        Me.Checkgenerer.Name = "Checkgenerer"
        Me.Checkgenerer.Size = New System.Drawing.Size(230, 20)
        Me.Checkgenerer.Text = "Checkgenerer"
        '
        'Checkcreersipas
        '
        Me.Checkcreersipas.Location = New System.Drawing.Point(8, 260)
        Me.Checkcreersipas.Name = "Checkcreersipas"
        Me.Checkcreersipas.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersipas.Text = "Checkcreersipas"
        '
        'TextMotif
        '
        Me.TextMotif.Location = New System.Drawing.Point(8, 284)
        Me.TextMotif.Name = "TextMotif"
        Me.TextMotif.Size = New System.Drawing.Size(170, 20)
        '
        'Checkcreersyste
        '
        Me.Checkcreersyste.Location = New System.Drawing.Point(8, 308)
        Me.Checkcreersyste.Name = "Checkcreersyste"
        Me.Checkcreersyste.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersyste.Text = "Checkcreersyste"
        '
        '_sstab1_TabPage2
        '
        Me._sstab1_TabPage2.Controls.Add(Me._SSPanel5_6)
        Me._sstab1_TabPage2.Controls.Add(Me.CheckCourrierdef)
        Me._sstab1_TabPage2.Controls.Add(Me.Checktitrecourrier)
        Me._sstab1_TabPage2.Controls.Add(Me.Combo21)
        Me._sstab1_TabPage2.Controls.Add(Me.Checkcourrierassis)
        Me._sstab1_TabPage2.Controls.Add(Me.Checkcourriersaisie)
        Me._sstab1_TabPage2.Controls.Add(Me.TextTitre)
        Me._sstab1_TabPage2.Controls.Add(Me.Checkgenerer)
        Me._sstab1_TabPage2.Controls.Add(Me.Checkcreersipas)
        Me._sstab1_TabPage2.Controls.Add(Me.TextMotif)
        Me._sstab1_TabPage2.Controls.Add(Me.Checkcreersyste)
        Me._sstab1_TabPage2.Name = "_sstab1_TabPage2"
        Me._sstab1_TabPage2.Size = New System.Drawing.Size(246, 340)
        Me._sstab1_TabPage2.Text = "sstab1_TabPage2"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(6, 4)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(170, 17)
        Me.Label45.Text = "Label45"
        '
        'OptionScro
        '
        Me.OptionScro.Location = New System.Drawing.Point(6, 25)
        Me.OptionScro.Name = "OptionScro"
        Me.OptionScro.Size = New System.Drawing.Size(210, 20)
        Me.OptionScro.Text = "OptionScro"
        '
        'OptionAcro
        '
        Me.OptionAcro.Location = New System.Drawing.Point(6, 49)
        Me.OptionAcro.Name = "OptionAcro"
        Me.OptionAcro.Size = New System.Drawing.Size(210, 20)
        Me.OptionAcro.Text = "OptionAcro"
        '
        '_SSPanel5_7
        '
        Me._SSPanel5_7.Controls.Add(Me.Label45)
        Me._SSPanel5_7.Controls.Add(Me.OptionScro)
        Me._SSPanel5_7.Controls.Add(Me.OptionAcro)
        Me._SSPanel5_7.Location = New System.Drawing.Point(8, 8)
        Me._SSPanel5_7.Name = "_SSPanel5_7"
        Me._SSPanel5_7.Size = New System.Drawing.Size(224, 79)
        '
        'Checkcrodef
        '
        Me.Checkcrodef.Location = New System.Drawing.Point(6, 20)
        Me.Checkcrodef.Name = "Checkcrodef"
        Me.Checkcrodef.Size = New System.Drawing.Size(230, 20)
        Me.Checkcrodef.Text = "Checkcrodef"
        '
        'Checktitrecro
        '
        Me.Checktitrecro.Location = New System.Drawing.Point(6, 44)
        Me.Checktitrecro.Name = "Checktitrecro"
        Me.Checktitrecro.Size = New System.Drawing.Size(230, 20)
        Me.Checktitrecro.Text = "Checktitrecro"
        '
        'Combo22
        '
        Me.Combo22.Location = New System.Drawing.Point(6, 68)
        Me.Combo22.Name = "Combo22"
        Me.Combo22.Size = New System.Drawing.Size(170, 21)
        '
        'Checkcroassis
        '
        Me.Checkcroassis.Location = New System.Drawing.Point(6, 93)
        Me.Checkcroassis.Name = "Checkcroassis"
        Me.Checkcroassis.Size = New System.Drawing.Size(230, 20)
        Me.Checkcroassis.Text = "Checkcroassis"
        '
        'Checkcrosaisie
        '
        Me.Checkcrosaisie.Location = New System.Drawing.Point(6, 117)
        Me.Checkcrosaisie.Name = "Checkcrosaisie"
        Me.Checkcrosaisie.Size = New System.Drawing.Size(230, 20)
        Me.Checkcrosaisie.Text = "Checkcrosaisie"
        '
        'Checkgenerer2
        '
        Me.Checkgenerer2.Location = New System.Drawing.Point(6, 141)
        Me.Checkgenerer2.Name = "Checkgenerer2"
        Me.Checkgenerer2.Size = New System.Drawing.Size(230, 20)
        Me.Checkgenerer2.Text = "Checkgenerer2"
        '
        'TextTitre2
        '
        Me.TextTitre2.Location = New System.Drawing.Point(6, 165)
        Me.TextTitre2.Name = "TextTitre2"
        Me.TextTitre2.Size = New System.Drawing.Size(170, 20)
        '
        'Checkcreersyste2
        '
        Me.Checkcreersyste2.Location = New System.Drawing.Point(6, 189)
        Me.Checkcreersyste2.Name = "Checkcreersyste2"
        Me.Checkcreersyste2.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersyste2.Text = "Checkcreersyste2"
        '
        'TextMotif2
        '
        Me.TextMotif2.Location = New System.Drawing.Point(6, 213)
        Me.TextMotif2.Name = "TextMotif2"
        Me.TextMotif2.Size = New System.Drawing.Size(170, 20)
        '
        'Checkcreersipas2
        '
        Me.Checkcreersipas2.Location = New System.Drawing.Point(6, 237)
        Me.Checkcreersipas2.Name = "Checkcreersipas2"
        Me.Checkcreersipas2.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersipas2.Text = "Checkcreersipas2"
        '
        '_Text3_3
        '
        Me._Text3_3.Location = New System.Drawing.Point(6, 261)
        Me._Text3_3.Name = "_Text3_3"
        Me._Text3_3.Size = New System.Drawing.Size(170, 20)
        '
        '_Text3_2
        '
        Me._Text3_2.Location = New System.Drawing.Point(6, 285)
        Me._Text3_2.Name = "_Text3_2"
        Me._Text3_2.Size = New System.Drawing.Size(170, 20)
        '
        '_Text3_1
        '
        Me._Text3_1.Location = New System.Drawing.Point(6, 309)
        Me._Text3_1.Name = "_Text3_1"
        Me._Text3_1.Size = New System.Drawing.Size(170, 20)
        '
        '_Text3_0
        '
        Me._Text3_0.Location = New System.Drawing.Point(6, 333)
        Me._Text3_0.Name = "_Text3_0"
        Me._Text3_0.Size = New System.Drawing.Size(170, 20)
        '
        'SSCheck1
        '
        Me.SSCheck1.Location = New System.Drawing.Point(6, 357)
        Me.SSCheck1.Name = "SSCheck1"
        Me.SSCheck1.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck1.Text = "SSCheck1"
        '
        '_Label7_2
        '
        Me._Label7_2.Location = New System.Drawing.Point(6, 381)
        Me._Label7_2.Name = "_Label7_2"
        Me._Label7_2.Size = New System.Drawing.Size(170, 17)
        Me._Label7_2.Text = "Label7_2"
        '
        '_Label7_1
        '
        Me._Label7_1.Location = New System.Drawing.Point(6, 402)
        Me._Label7_1.Name = "_Label7_1"
        Me._Label7_1.Size = New System.Drawing.Size(170, 17)
        Me._Label7_1.Text = "Label7_1"
        '
        '_Label7_0
        '
        Me._Label7_0.Location = New System.Drawing.Point(244, 20)
        Me._Label7_0.Name = "_Label7_0"
        Me._Label7_0.Size = New System.Drawing.Size(170, 17)
        Me._Label7_0.Text = "Label7_0"
        '
        'FrameName
        '
        Me.FrameName.Controls.Add(Me.Checkcrodef)
        Me.FrameName.Controls.Add(Me.Checktitrecro)
        Me.FrameName.Controls.Add(Me.Combo22)
        Me.FrameName.Controls.Add(Me.Checkcroassis)
        Me.FrameName.Controls.Add(Me.Checkcrosaisie)
        Me.FrameName.Controls.Add(Me.Checkgenerer2)
        Me.FrameName.Controls.Add(Me.TextTitre2)
        Me.FrameName.Controls.Add(Me.Checkcreersyste2)
        Me.FrameName.Controls.Add(Me.TextMotif2)
        Me.FrameName.Controls.Add(Me.Checkcreersipas2)
        Me.FrameName.Controls.Add(Me._Text3_3)
        Me.FrameName.Controls.Add(Me._Text3_2)
        Me.FrameName.Controls.Add(Me._Text3_1)
        Me.FrameName.Controls.Add(Me._Text3_0)
        Me.FrameName.Controls.Add(Me.SSCheck1)
        Me.FrameName.Controls.Add(Me._Label7_2)
        Me.FrameName.Controls.Add(Me._Label7_1)
        Me.FrameName.Controls.Add(Me._Label7_0)
        Me.FrameName.Location = New System.Drawing.Point(240, 8)
        Me.FrameName.Name = "FrameName"
        Me.FrameName.Size = New System.Drawing.Size(422, 429)
        Me.FrameName.Text = "FrameName"
        '
        '_sstab1_TabPage3
        '
        Me._sstab1_TabPage3.Controls.Add(Me._SSPanel5_7)
        Me._sstab1_TabPage3.Controls.Add(Me.FrameName)
        Me._sstab1_TabPage3.Name = "_sstab1_TabPage3"
        Me._sstab1_TabPage3.Size = New System.Drawing.Size(670, 449)
        Me._sstab1_TabPage3.Text = "sstab1_TabPage3"
        '
        'Checkcertifdef
        '
        Me.Checkcertifdef.Location = New System.Drawing.Point(8, 8)
        Me.Checkcertifdef.Name = "Checkcertifdef"
        Me.Checkcertifdef.Size = New System.Drawing.Size(230, 20)
        Me.Checkcertifdef.Text = "Checkcertifdef"
        '
        'Checkcreersyste3
        '
        Me.Checkcreersyste3.Location = New System.Drawing.Point(8, 32)
        Me.Checkcreersyste3.Name = "Checkcreersyste3"
        Me.Checkcreersyste3.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersyste3.Text = "Checkcreersyste3"
        '
        'TextMotif3
        '
        Me.TextMotif3.Location = New System.Drawing.Point(8, 56)
        Me.TextMotif3.Name = "TextMotif3"
        Me.TextMotif3.Size = New System.Drawing.Size(170, 20)
        '
        'Checkcreersipas3
        '
        Me.Checkcreersipas3.Location = New System.Drawing.Point(8, 80)
        Me.Checkcreersipas3.Name = "Checkcreersipas3"
        Me.Checkcreersipas3.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersipas3.Text = "Checkcreersipas3"
        '
        '_sstab1_TabPage4
        '
        Me._sstab1_TabPage4.Controls.Add(Me.Checkcertifdef)
        Me._sstab1_TabPage4.Controls.Add(Me.Checkcreersyste3)
        Me._sstab1_TabPage4.Controls.Add(Me.TextMotif3)
        Me._sstab1_TabPage4.Controls.Add(Me.Checkcreersipas3)
        Me._sstab1_TabPage4.Name = "_sstab1_TabPage4"
        Me._sstab1_TabPage4.Size = New System.Drawing.Size(246, 112)
        Me._sstab1_TabPage4.Text = "sstab1_TabPage4"
        '
        'Label_type
        '
        Me.Label_type.Location = New System.Drawing.Point(6, 20)
        Me.Label_type.Name = "Label_type"
        Me.Label_type.Size = New System.Drawing.Size(170, 17)
        Me.Label_type.Text = "Label_type"
        '
        'Checkcorresdef
        '
        Me.Checkcorresdef.Location = New System.Drawing.Point(6, 41)
        Me.Checkcorresdef.Name = "Checkcorresdef"
        Me.Checkcorresdef.Size = New System.Drawing.Size(230, 20)
        Me.Checkcorresdef.Text = "Checkcorresdef"
        '
        'Checkcreersyste4
        '
        Me.Checkcreersyste4.Location = New System.Drawing.Point(6, 65)
        Me.Checkcreersyste4.Name = "Checkcreersyste4"
        Me.Checkcreersyste4.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersyste4.Text = "Checkcreersyste4"
        '
        'TextMotif4
        '
        Me.TextMotif4.Location = New System.Drawing.Point(6, 89)
        Me.TextMotif4.Name = "TextMotif4"
        Me.TextMotif4.Size = New System.Drawing.Size(170, 20)
        '
        'Checkcreersipas4
        '
        Me.Checkcreersipas4.Location = New System.Drawing.Point(6, 113)
        Me.Checkcreersipas4.Name = "Checkcreersipas4"
        Me.Checkcreersipas4.Size = New System.Drawing.Size(230, 20)
        Me.Checkcreersipas4.Text = "Checkcreersipas4"
        '
        'Text43
        '
        Me.Text43.Location = New System.Drawing.Point(6, 137)
        Me.Text43.Name = "Text43"
        Me.Text43.Size = New System.Drawing.Size(170, 20)
        '
        'btpar
        '
        Me.btpar.Location = New System.Drawing.Point(6, 161)
        Me.btpar.Name = "btpar"
        Me.btpar.Size = New System.Drawing.Size(110, 25)
        Me.btpar.Text = "btpar"
        '
        'Frame11
        '
        Me.Frame11.Controls.Add(Me.Label_type)
        Me.Frame11.Controls.Add(Me.Checkcorresdef)
        Me.Frame11.Controls.Add(Me.Checkcreersyste4)
        Me.Frame11.Controls.Add(Me.TextMotif4)
        Me.Frame11.Controls.Add(Me.Checkcreersipas4)
        Me.Frame11.Controls.Add(Me.Text43)
        Me.Frame11.Controls.Add(Me.btpar)
        Me.Frame11.Location = New System.Drawing.Point(8, 8)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(244, 196)
        Me.Frame11.Text = "Frame11"
        '
        'Combo_type
        '
        Me.Combo_type.Location = New System.Drawing.Point(8, 208)
        Me.Combo_type.Name = "Combo_type"
        Me.Combo_type.Size = New System.Drawing.Size(170, 21)
        '
        '_sstab1_TabPage5
        '
        Me._sstab1_TabPage5.Controls.Add(Me.Frame11)
        Me._sstab1_TabPage5.Controls.Add(Me.Combo_type)
        Me._sstab1_TabPage5.Name = "_sstab1_TabPage5"
        Me._sstab1_TabPage5.Size = New System.Drawing.Size(260, 241)
        Me._sstab1_TabPage5.Text = "sstab1_TabPage5"
        '
        '_sstab1_TabPage6
        '
        Me._sstab1_TabPage6.Name = "_sstab1_TabPage6"
        Me._sstab1_TabPage6.Size = New System.Drawing.Size(8, 8)
        Me._sstab1_TabPage6.Text = "sstab1_TabPage6"
        '
        'sstab1
        '
        Me.sstab1.Controls.Add(Me._sstab1_TabPage0)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage1)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage2)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage3)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage4)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage5)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage6)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage7)
        Me.sstab1.Location = New System.Drawing.Point(8, 8)
        Me.sstab1.Name = "sstab1"
        Me.sstab1.Size = New System.Drawing.Size(678, 475)
        '
        'fraSample4
        '
        Me.fraSample4.Location = New System.Drawing.Point(694, 8)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Size = New System.Drawing.Size(200, 60)
        Me.fraSample4.Text = "fraSample4"
        '
        '_picOptions_3
        '
        Me._picOptions_3.Location = New System.Drawing.Point(694, 72)
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Size = New System.Drawing.Size(200, 60)
        '
        'fraSample3
        '
        Me.fraSample3.Location = New System.Drawing.Point(694, 136)
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Size = New System.Drawing.Size(200, 60)
        Me.fraSample3.Text = "fraSample3"
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(694, 200)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(200, 60)
        '
        'fraSample2
        '
        Me.fraSample2.Location = New System.Drawing.Point(694, 264)
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Size = New System.Drawing.Size(200, 60)
        Me.fraSample2.Text = "fraSample2"
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(694, 328)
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
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 17)
        Me.Label8.Text = "Label8"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 17)
        Me.Label9.Text = "Label9"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdCancel)
        Me.GroupBox1.Controls.Add(Me.btOK)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(694, 392)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 126)
        Me.GroupBox1.Text = "GroupBox1"
        '
        'OptionAcorres
        '
        Me.OptionAcorres.Location = New System.Drawing.Point(6, 20)
        Me.OptionAcorres.Name = "OptionAcorres"
        Me.OptionAcorres.Size = New System.Drawing.Size(210, 20)
        Me.OptionAcorres.Text = "OptionAcorres"
        '
        'OptionScorres
        '
        Me.OptionScorres.Location = New System.Drawing.Point(6, 44)
        Me.OptionScorres.Name = "OptionScorres"
        Me.OptionScorres.Size = New System.Drawing.Size(210, 20)
        Me.OptionScorres.Text = "OptionScorres"
        '
        'Label_fond
        '
        Me.Label_fond.Location = New System.Drawing.Point(6, 68)
        Me.Label_fond.Name = "Label_fond"
        Me.Label_fond.Size = New System.Drawing.Size(170, 17)
        Me.Label_fond.Text = "Label_fond"
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(6, 89)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(260, 90)
        '
        'RTB7
        '
        Me.RTB7.Location = New System.Drawing.Point(438, 197)
        Me.RTB7.Name = "RTB7"
        Me.RTB7.Multiline = False
        Me.RTB7.Size = New System.Drawing.Size(226, 24)
        '
        'RTB6
        '
        Me.RTB6.Location = New System.Drawing.Point(438, 170)
        Me.RTB6.Name = "RTB6"
        Me.RTB6.Multiline = False
        Me.RTB6.Size = New System.Drawing.Size(226, 24)
        '
        'RTB14
        '
        Me.RTB14.Location = New System.Drawing.Point(438, 386)
        Me.RTB14.Name = "RTB14"
        Me.RTB14.Multiline = False
        Me.RTB14.Size = New System.Drawing.Size(226, 24)
        '
        'RTB13
        '
        Me.RTB13.Location = New System.Drawing.Point(438, 359)
        Me.RTB13.Name = "RTB13"
        Me.RTB13.Multiline = False
        Me.RTB13.Size = New System.Drawing.Size(226, 24)
        '
        'RTB12
        '
        Me.RTB12.Location = New System.Drawing.Point(438, 332)
        Me.RTB12.Name = "RTB12"
        Me.RTB12.Multiline = False
        Me.RTB12.Size = New System.Drawing.Size(226, 24)
        '
        'RTB11
        '
        Me.RTB11.Location = New System.Drawing.Point(438, 305)
        Me.RTB11.Name = "RTB11"
        Me.RTB11.Multiline = False
        Me.RTB11.Size = New System.Drawing.Size(226, 24)
        '
        'RTB10
        '
        Me.RTB10.Location = New System.Drawing.Point(438, 278)
        Me.RTB10.Name = "RTB10"
        Me.RTB10.Multiline = False
        Me.RTB10.Size = New System.Drawing.Size(226, 24)
        '
        'RTB9
        '
        Me.RTB9.Location = New System.Drawing.Point(438, 251)
        Me.RTB9.Name = "RTB9"
        Me.RTB9.Multiline = False
        Me.RTB9.Size = New System.Drawing.Size(226, 24)
        '
        'RTB8
        '
        Me.RTB8.Location = New System.Drawing.Point(438, 224)
        Me.RTB8.Name = "RTB8"
        Me.RTB8.Multiline = False
        Me.RTB8.Size = New System.Drawing.Size(226, 24)
        '
        'RTB5
        '
        Me.RTB5.Location = New System.Drawing.Point(438, 143)
        Me.RTB5.Name = "RTB5"
        Me.RTB5.Multiline = False
        Me.RTB5.Size = New System.Drawing.Size(226, 24)
        '
        'RTB4
        '
        Me.RTB4.Location = New System.Drawing.Point(438, 116)
        Me.RTB4.Name = "RTB4"
        Me.RTB4.Multiline = False
        Me.RTB4.Size = New System.Drawing.Size(226, 24)
        '
        'RTB3
        '
        Me.RTB3.Location = New System.Drawing.Point(438, 89)
        Me.RTB3.Name = "RTB3"
        Me.RTB3.Multiline = False
        Me.RTB3.Size = New System.Drawing.Size(226, 24)
        '
        'RTB2
        '
        Me.RTB2.Location = New System.Drawing.Point(438, 62)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.Multiline = False
        Me.RTB2.Size = New System.Drawing.Size(226, 24)
        '
        'RTB1
        '
        Me.RTB1.Location = New System.Drawing.Point(438, 35)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Multiline = False
        Me.RTB1.Size = New System.Drawing.Size(226, 24)
        '
        'RTB0
        '
        Me.RTB0.Location = New System.Drawing.Point(438, 8)
        Me.RTB0.Name = "RTB0"
        Me.RTB0.Multiline = False
        Me.RTB0.Size = New System.Drawing.Size(226, 24)
        '
        'BtColor
        '
        Me.BtColor.Location = New System.Drawing.Point(184, 398)
        Me.BtColor.Name = "BtColor"
        Me.BtColor.Size = New System.Drawing.Size(110, 25)
        Me.BtColor.Text = "BtColor"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.OptionAcorres)
        Me.GroupBox2.Controls.Add(Me.OptionScorres)
        Me.GroupBox2.Controls.Add(Me.Label_fond)
        Me.GroupBox2.Controls.Add(Me.RichTextBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(902, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1346, 402)
        Me.GroupBox2.Text = "GroupBox2"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(902, 414)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(210, 20)
        Me.RadioButton1.Text = "RadioButton1"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(902, 438)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(210, 20)
        Me.RadioButton2.Text = "RadioButton2"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(902, 462)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 17)
        Me.Label1.Text = "Label1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(902, 483)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 25)
        Me.Button1.Text = "Button1"
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(2256, 8)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(320, 150)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2256, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 17)
        Me.Label3.Text = "Label3"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(2256, 183)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 25)
        Me.Button3.Text = "Button3"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(2256, 212)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Label10"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2256, 233)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 17)
        Me.Label2.Text = "Label2"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(2256, 254)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 25)
        Me.Button2.Text = "Button2"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(2256, 283)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 17)
        Me.Label5.Text = "Label5"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(2256, 304)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(110, 25)
        Me.Button5.Text = "Button5"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(2256, 333)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.Text = "Label4"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(2256, 354)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 25)
        Me.Button4.Text = "Button4"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(2256, 383)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 17)
        Me.Label6.Text = "Label6"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(2256, 404)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(110, 25)
        Me.Button6.Text = "Button6"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(2256, 433)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.Text = "Label11"
        '
        '_Label2_3
        '
        Me._Label2_3.Location = New System.Drawing.Point(2256, 454)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.Size = New System.Drawing.Size(170, 17)
        Me._Label2_3.Text = "Label2_3"
        '
        'text_R_Courrier
        '
        Me.text_R_Courrier.Location = New System.Drawing.Point(2256, 475)
        Me.text_R_Courrier.Name = "text_R_Courrier"
        Me.text_R_Courrier.Size = New System.Drawing.Size(170, 20)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(2256, 499)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 17)
        Me.Label12.Text = "Label12"
        '
        'text_R_CRO
        '
        Me.text_R_CRO.Location = New System.Drawing.Point(2584, 8)
        Me.text_R_CRO.Name = "text_R_CRO"
        Me.text_R_CRO.Size = New System.Drawing.Size(170, 20)
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(2584, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 17)
        Me.Label13.Text = "Label13"
        '
        'cbWIA
        '
        Me.cbWIA.Location = New System.Drawing.Point(8, 8)
        Me.cbWIA.Name = "cbWIA"
        Me.cbWIA.Size = New System.Drawing.Size(230, 20)
        Me.cbWIA.Text = "cbWIA"
        '
        'cbINSAutoCourrier
        '
        Me.cbINSAutoCourrier.Location = New System.Drawing.Point(8, 32)
        Me.cbINSAutoCourrier.Name = "cbINSAutoCourrier"
        Me.cbINSAutoCourrier.Size = New System.Drawing.Size(230, 20)
        Me.cbINSAutoCourrier.Text = "cbINSAutoCourrier"
        '
        'CheckNomFichier
        '
        Me.CheckNomFichier.Location = New System.Drawing.Point(8, 56)
        Me.CheckNomFichier.Name = "CheckNomFichier"
        Me.CheckNomFichier.Size = New System.Drawing.Size(230, 20)
        Me.CheckNomFichier.Text = "CheckNomFichier"
        '
        '_sstab1_TabPage7
        '
        Me._sstab1_TabPage7.Controls.Add(Me.cbWIA)
        Me._sstab1_TabPage7.Controls.Add(Me.cbINSAutoCourrier)
        Me._sstab1_TabPage7.Controls.Add(Me.CheckNomFichier)
        Me._sstab1_TabPage7.Name = "_sstab1_TabPage7"
        Me._sstab1_TabPage7.Size = New System.Drawing.Size(246, 88)
        Me._sstab1_TabPage7.Text = "sstab1_TabPage7"
        '
        'Frame1
        '
        Me.Frame1.Location = New System.Drawing.Point(2584, 53)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(200, 60)
        Me.Frame1.Text = "Frame1"
        '
        'btarchive
        '
        Me.btarchive.Location = New System.Drawing.Point(2584, 117)
        Me.btarchive.Name = "btarchive"
        Me.btarchive.Size = New System.Drawing.Size(110, 25)
        Me.btarchive.Text = "btarchive"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(2584, 146)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(170, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(2584, 170)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 17)
        Me.Label14.Text = "Label14"
        '
        'TextBoxLexique
        '
        Me.TextBoxLexique.Location = New System.Drawing.Point(2584, 191)
        Me.TextBoxLexique.Name = "TextBoxLexique"
        Me.TextBoxLexique.Size = New System.Drawing.Size(170, 20)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(2584, 215)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(170, 17)
        Me.Label15.Text = "Label15"
        Me.Label7.SetIndex(Me._Label7_0, CType(0, Short))
        Me.Label7.SetIndex(Me._Label7_1, CType(1, Short))
        Me.Label7.SetIndex(Me._Label7_2, CType(2, Short))
        Me.SSOption1.SetIndex(Me._SSOption1_0, CType(0, Short))
        Me.SSOption1.SetIndex(Me._SSOption1_1, CType(1, Short))
        Me.SSOption1.SetIndex(Me._SSOption1_2, CType(2, Short))
        Me.SSOption1.SetIndex(Me._SSOption1_3, CType(3, Short))
        Me.SSOption1.SetIndex(Me._SSOption1_4, CType(4, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_0, CType(0, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_1, CType(1, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_2, CType(2, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_3, CType(3, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_4, CType(4, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_5, CType(5, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_6, CType(6, Short))
        Me.SSPanel5.SetIndex(Me._SSPanel5_7, CType(7, Short))
        Me.Text3.SetIndex(Me._Text3_0, CType(0, Short))
        Me.Text3.SetIndex(Me._Text3_1, CType(1, Short))
        Me.Text3.SetIndex(Me._Text3_2, CType(2, Short))
        Me.Text3.SetIndex(Me._Text3_3, CType(3, Short))
        Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
        Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
        '
        'FormparamEtete
        '
        ' Wider than a screen: the window keeps a screen's width and scrolls to the rest.
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1260, 530)
        Me.Controls.Add(Me.sstab1)
        Me.Controls.Add(Me.fraSample4)
        Me.Controls.Add(Me._picOptions_3)
        Me.Controls.Add(Me.fraSample3)
        Me.Controls.Add(Me._picOptions_2)
        Me.Controls.Add(Me.fraSample2)
        Me.Controls.Add(Me._picOptions_1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me._Label2_3)
        Me.Controls.Add(Me.text_R_Courrier)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.text_R_CRO)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.btarchive)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBoxLexique)
        Me.Controls.Add(Me.Label15)
        Me.Name = "FormparamEtete"
        Me.Frame1.ResumeLayout(False)
        Me._sstab1_TabPage7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.fraSample2.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me.fraSample3.ResumeLayout(False)
        Me._picOptions_3.ResumeLayout(False)
        Me.fraSample4.ResumeLayout(False)
        Me.sstab1.ResumeLayout(False)
        Me._sstab1_TabPage6.ResumeLayout(False)
        Me._sstab1_TabPage5.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me._sstab1_TabPage4.ResumeLayout(False)
        Me._sstab1_TabPage3.ResumeLayout(False)
        Me.FrameName.ResumeLayout(False)
        Me._SSPanel5_7.ResumeLayout(False)
        Me._sstab1_TabPage2.ResumeLayout(False)
        Me._SSPanel5_6.ResumeLayout(False)
        Me._sstab1_TabPage1.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me._SSPanel5_5.ResumeLayout(False)
        Me._SSPanel5_4.ResumeLayout(False)
        Me._SSPanel5_3.ResumeLayout(False)
        Me._SSPanel5_2.ResumeLayout(False)
        Me._SSPanel5_1.ResumeLayout(False)
        Me._SSPanel5_0.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me._sstab1_TabPage0.ResumeLayout(False)
        Me.SSPanel11.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
