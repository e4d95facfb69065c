Partial Class FormparamEtete

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    Friend WithEvents lblLexique As System.Windows.Forms.Label
    Friend WithEvents lblTriT As System.Windows.Forms.Label
    Friend WithEvents lblScan As System.Windows.Forms.Label
    Friend WithEvents lblMotifCor As System.Windows.Forms.Label
    Friend WithEvents lblMotifCert As System.Windows.Forms.Label
    Friend WithEvents lblTitre0 As System.Windows.Forms.Label
    Friend WithEvents lblMotifCro As System.Windows.Forms.Label
    Friend WithEvents lblTitreCro As System.Windows.Forms.Label
    Friend WithEvents lblFlash As System.Windows.Forms.Label
    Friend WithEvents lblListe As System.Windows.Forms.Label
    Friend WithEvents lblCro As System.Windows.Forms.Label
    Friend WithEvents lblCourrier As System.Windows.Forms.Label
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
        Me.lblCourrier = New System.Windows.Forms.Label()
        Me.lblCro = New System.Windows.Forms.Label()
        Me.lblListe = New System.Windows.Forms.Label()
        Me.lblFlash = New System.Windows.Forms.Label()
        Me.lblTitreCro = New System.Windows.Forms.Label()
        Me.lblMotifCro = New System.Windows.Forms.Label()
        Me.lblTitre0 = New System.Windows.Forms.Label()
        Me.lblMotifCert = New System.Windows.Forms.Label()
        Me.lblMotifCor = New System.Windows.Forms.Label()
        Me.lblScan = New System.Windows.Forms.Label()
        Me.lblTriT = New System.Windows.Forms.Label()
        Me.lblLexique = New System.Windows.Forms.Label()
        Me.sstab1.SuspendLayout()
        Me._sstab1_TabPage0.SuspendLayout()
        Me.SSPanel11.SuspendLayout()
        Me._sstab1_TabPage1.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me._SSPanel5_0.SuspendLayout()
        Me._SSPanel5_1.SuspendLayout()
        Me._SSPanel5_2.SuspendLayout()
        Me._SSPanel5_3.SuspendLayout()
        Me._SSPanel5_4.SuspendLayout()
        Me._SSPanel5_5.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me._sstab1_TabPage2.SuspendLayout()
        Me.fraSample2.SuspendLayout()
        Me._SSPanel5_6.SuspendLayout()
        Me._sstab1_TabPage3.SuspendLayout()
        Me.FrameName.SuspendLayout()
        Me._SSPanel5_7.SuspendLayout()
        Me._sstab1_TabPage4.SuspendLayout()
        Me.fraSample3.SuspendLayout()
        Me._sstab1_TabPage5.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me._sstab1_TabPage6.SuspendLayout()
        Me._sstab1_TabPage7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(8, 8)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(180, 110)
        '
        'sstab1
        '
        Me.sstab1.Location = New System.Drawing.Point(4, 4)
        Me.sstab1.Name = "sstab1"
        Me.sstab1.Size = New System.Drawing.Size(745, 450)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage0)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage1)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage2)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage3)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage4)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage5)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage6)
        Me.sstab1.Controls.Add(Me._sstab1_TabPage7)
        '
        '_sstab1_TabPage0
        '
        Me._sstab1_TabPage0.UseVisualStyleBackColor = True
        Me._sstab1_TabPage0.Name = "_sstab1_TabPage0"
        Me._sstab1_TabPage0.Size = New System.Drawing.Size(737, 422)
        Me._sstab1_TabPage0.Text = "En-tête"
        Me._sstab1_TabPage0.Controls.Add(Me.SSPanel11)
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
        '
        'SSPanel11
        '
        Me.SSPanel11.Location = New System.Drawing.Point(8, 4)
        Me.SSPanel11.Name = "SSPanel11"
        Me.SSPanel11.Size = New System.Drawing.Size(721, 83)
        Me.SSPanel11.Controls.Add(Me.SSCommand1)
        Me.SSPanel11.Controls.Add(Me.SSCommand5)
        Me.SSPanel11.Controls.Add(Me.SSCommand3)
        Me.SSPanel11.Controls.Add(Me.SSCommand4)
        Me.SSPanel11.Controls.Add(Me.SSCommand6)
        Me.SSPanel11.Controls.Add(Me.SSCommand9)
        Me.SSPanel11.Controls.Add(Me.SSCommand8)
        Me.SSPanel11.Controls.Add(Me.SSCommand7)
        Me.SSPanel11.Controls.Add(Me.Combo5)
        Me.SSPanel11.Controls.Add(Me.Command19)
        Me.SSPanel11.Controls.Add(Me.BtColor)
        Me.SSPanel11.Controls.Add(Me.Label40)
        Me.SSPanel11.Controls.Add(Me.Check_impRTF)
        Me.SSPanel11.Controls.Add(Me.Label31)
        Me.SSPanel11.Controls.Add(Me.Label32)
        '
        'SSCommand1
        '
        Me.SSCommand1.Location = New System.Drawing.Point(0, 4)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(24, 24)
        Me.SSCommand1.Text = "G"
        '
        'SSCommand5
        '
        Me.SSCommand5.Location = New System.Drawing.Point(30, 4)
        Me.SSCommand5.Name = "SSCommand5"
        Me.SSCommand5.Size = New System.Drawing.Size(24, 24)
        Me.SSCommand5.Text = "I"
        '
        'SSCommand3
        '
        Me.SSCommand3.Location = New System.Drawing.Point(60, 4)
        Me.SSCommand3.Name = "SSCommand3"
        Me.SSCommand3.Size = New System.Drawing.Size(56, 24)
        Me.SSCommand3.Text = "Gauche"
        '
        'SSCommand4
        '
        Me.SSCommand4.Location = New System.Drawing.Point(122, 4)
        Me.SSCommand4.Name = "SSCommand4"
        Me.SSCommand4.Size = New System.Drawing.Size(50, 24)
        Me.SSCommand4.Text = "Centre"
        '
        'SSCommand6
        '
        Me.SSCommand6.Location = New System.Drawing.Point(178, 4)
        Me.SSCommand6.Name = "SSCommand6"
        Me.SSCommand6.Size = New System.Drawing.Size(50, 24)
        Me.SSCommand6.Text = "Droite"
        '
        'SSCommand9
        '
        Me.SSCommand9.Location = New System.Drawing.Point(238, 4)
        Me.SSCommand9.Name = "SSCommand9"
        Me.SSCommand9.Size = New System.Drawing.Size(75, 24)
        Me.SSCommand9.Text = "Tout gauche"
        '
        'SSCommand8
        '
        Me.SSCommand8.Location = New System.Drawing.Point(319, 4)
        Me.SSCommand8.Name = "SSCommand8"
        Me.SSCommand8.Size = New System.Drawing.Size(75, 24)
        Me.SSCommand8.Text = "Tout centre"
        '
        'SSCommand7
        '
        Me.SSCommand7.Location = New System.Drawing.Point(400, 4)
        Me.SSCommand7.Name = "SSCommand7"
        Me.SSCommand7.Size = New System.Drawing.Size(75, 24)
        Me.SSCommand7.Text = "Tout droite"
        '
        'Combo5
        '
        Me.Combo5.Location = New System.Drawing.Point(485, 4)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(45, 21)
        Me.Combo5.Items.AddRange(New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20"})
        '
        'Command19
        '
        Me.Command19.Location = New System.Drawing.Point(536, 4)
        Me.Command19.Name = "Command19"
        Me.Command19.Size = New System.Drawing.Size(60, 24)
        Me.Command19.Text = "Police..."
        '
        'BtColor
        '
        Me.BtColor.Location = New System.Drawing.Point(602, 4)
        Me.BtColor.Name = "BtColor"
        Me.BtColor.Size = New System.Drawing.Size(65, 24)
        Me.BtColor.Text = "Couleur..."
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(0, 36)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(200, 17)
        Me.Label40.Text = ""
        '
        'Check_impRTF
        '
        Me.Check_impRTF.Location = New System.Drawing.Point(206, 33)
        Me.Check_impRTF.Name = "Check_impRTF"
        Me.Check_impRTF.Size = New System.Drawing.Size(300, 20)
        Me.Check_impRTF.Text = "Imprimer l'en-tête mis en forme"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(20, 61)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(12, 17)
        Me.Label31.Text = "▼"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(698, 61)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(12, 17)
        Me.Label32.Text = "▼"
        '
        'RTB0
        '
        Me.RTB0.Location = New System.Drawing.Point(8, 92)
        Me.RTB0.Name = "RTB0"
        Me.RTB0.Size = New System.Drawing.Size(715, 17)
        '
        'RTB1
        '
        Me.RTB1.Location = New System.Drawing.Point(8, 114)
        Me.RTB1.Name = "RTB1"
        Me.RTB1.Size = New System.Drawing.Size(715, 17)
        '
        'RTB2
        '
        Me.RTB2.Location = New System.Drawing.Point(8, 136)
        Me.RTB2.Name = "RTB2"
        Me.RTB2.Size = New System.Drawing.Size(715, 17)
        '
        'RTB3
        '
        Me.RTB3.Location = New System.Drawing.Point(8, 158)
        Me.RTB3.Name = "RTB3"
        Me.RTB3.Size = New System.Drawing.Size(715, 17)
        '
        'RTB4
        '
        Me.RTB4.Location = New System.Drawing.Point(8, 180)
        Me.RTB4.Name = "RTB4"
        Me.RTB4.Size = New System.Drawing.Size(715, 17)
        '
        'RTB5
        '
        Me.RTB5.Location = New System.Drawing.Point(8, 202)
        Me.RTB5.Name = "RTB5"
        Me.RTB5.Size = New System.Drawing.Size(715, 17)
        '
        'RTB6
        '
        Me.RTB6.Location = New System.Drawing.Point(8, 224)
        Me.RTB6.Name = "RTB6"
        Me.RTB6.Size = New System.Drawing.Size(715, 17)
        '
        'RTB7
        '
        Me.RTB7.Location = New System.Drawing.Point(8, 246)
        Me.RTB7.Name = "RTB7"
        Me.RTB7.Size = New System.Drawing.Size(715, 17)
        '
        'RTB8
        '
        Me.RTB8.Location = New System.Drawing.Point(8, 268)
        Me.RTB8.Name = "RTB8"
        Me.RTB8.Size = New System.Drawing.Size(715, 17)
        '
        'RTB9
        '
        Me.RTB9.Location = New System.Drawing.Point(8, 290)
        Me.RTB9.Name = "RTB9"
        Me.RTB9.Size = New System.Drawing.Size(715, 17)
        '
        'RTB10
        '
        Me.RTB10.Location = New System.Drawing.Point(8, 312)
        Me.RTB10.Name = "RTB10"
        Me.RTB10.Size = New System.Drawing.Size(715, 17)
        '
        'RTB11
        '
        Me.RTB11.Location = New System.Drawing.Point(8, 334)
        Me.RTB11.Name = "RTB11"
        Me.RTB11.Size = New System.Drawing.Size(715, 17)
        '
        'RTB12
        '
        Me.RTB12.Location = New System.Drawing.Point(8, 356)
        Me.RTB12.Name = "RTB12"
        Me.RTB12.Size = New System.Drawing.Size(715, 17)
        '
        'RTB13
        '
        Me.RTB13.Location = New System.Drawing.Point(8, 378)
        Me.RTB13.Name = "RTB13"
        Me.RTB13.Size = New System.Drawing.Size(715, 17)
        '
        'RTB14
        '
        Me.RTB14.Location = New System.Drawing.Point(8, 400)
        Me.RTB14.Name = "RTB14"
        Me.RTB14.Size = New System.Drawing.Size(715, 17)
        '
        '_sstab1_TabPage1
        '
        Me._sstab1_TabPage1.UseVisualStyleBackColor = True
        Me._sstab1_TabPage1.Name = "_sstab1_TabPage1"
        Me._sstab1_TabPage1.Size = New System.Drawing.Size(737, 314)
        Me._sstab1_TabPage1.Text = "Modèles"
        Me._sstab1_TabPage1.Controls.Add(Me.Frame8)
        Me._sstab1_TabPage1.Controls.Add(Me.Frame5)
        '
        'Frame8
        '
        Me.Frame8.Location = New System.Drawing.Point(8, 4)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(400, 305)
        Me.Frame8.Text = "Documents"
        Me.Frame8.Controls.Add(Me.Label27)
        Me.Frame8.Controls.Add(Me.Label8)
        Me.Frame8.Controls.Add(Me._SSPanel5_0)
        Me.Frame8.Controls.Add(Me.Label9)
        Me.Frame8.Controls.Add(Me._SSPanel5_1)
        Me.Frame8.Controls.Add(Me.lblCourrier)
        Me.Frame8.Controls.Add(Me._SSPanel5_2)
        Me.Frame8.Controls.Add(Me.lblCro)
        Me.Frame8.Controls.Add(Me._SSPanel5_3)
        Me.Frame8.Controls.Add(Me.lblListe)
        Me.Frame8.Controls.Add(Me._SSPanel5_4)
        Me.Frame8.Controls.Add(Me.lblFlash)
        Me.Frame8.Controls.Add(Me._SSPanel5_5)
        Me.Frame8.Controls.Add(Me.CheckimpO)
        Me.Frame8.Controls.Add(Me.CheckimpC)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(400, 17)
        Me.Label27.Text = "Éditeur des documents :"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 17)
        Me.Label8.Text = "Certificat :"
        '
        '_SSPanel5_0
        '
        Me._SSPanel5_0.Location = New System.Drawing.Point(124, 45)
        Me._SSPanel5_0.Name = "_SSPanel5_0"
        Me._SSPanel5_0.Size = New System.Drawing.Size(270, 29)
        Me._SSPanel5_0.Controls.Add(Me.Option7)
        Me._SSPanel5_0.Controls.Add(Me.Option6)
        '
        'Option7
        '
        Me.Option7.Location = New System.Drawing.Point(0, 4)
        Me.Option7.Name = "Option7"
        Me.Option7.Size = New System.Drawing.Size(138, 20)
        Me.Option7.Text = "Traitement de texte"
        '
        'Option6
        '
        Me.Option6.Location = New System.Drawing.Point(144, 4)
        Me.Option6.Name = "Option6"
        Me.Option6.Size = New System.Drawing.Size(125, 20)
        Me.Option6.Text = "Éditeur intégré"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 17)
        Me.Label9.Text = "Correspondance :"
        '
        '_SSPanel5_1
        '
        Me._SSPanel5_1.Location = New System.Drawing.Point(124, 79)
        Me._SSPanel5_1.Name = "_SSPanel5_1"
        Me._SSPanel5_1.Size = New System.Drawing.Size(270, 29)
        Me._SSPanel5_1.Controls.Add(Me.Option9)
        Me._SSPanel5_1.Controls.Add(Me.Option8)
        '
        'Option9
        '
        Me.Option9.Location = New System.Drawing.Point(0, 4)
        Me.Option9.Name = "Option9"
        Me.Option9.Size = New System.Drawing.Size(138, 20)
        Me.Option9.Text = "Traitement de texte"
        '
        'Option8
        '
        Me.Option8.Location = New System.Drawing.Point(144, 4)
        Me.Option8.Name = "Option8"
        Me.Option8.Size = New System.Drawing.Size(125, 20)
        Me.Option8.Text = "Éditeur intégré"
        '
        'lblCourrier
        '
        Me.lblCourrier.Location = New System.Drawing.Point(8, 116)
        Me.lblCourrier.Name = "lblCourrier"
        Me.lblCourrier.Size = New System.Drawing.Size(110, 17)
        Me.lblCourrier.Text = "Courrier :"
        '
        '_SSPanel5_2
        '
        Me._SSPanel5_2.Location = New System.Drawing.Point(124, 113)
        Me._SSPanel5_2.Name = "_SSPanel5_2"
        Me._SSPanel5_2.Size = New System.Drawing.Size(270, 29)
        Me._SSPanel5_2.Controls.Add(Me.Option11)
        Me._SSPanel5_2.Controls.Add(Me.Option10)
        '
        'Option11
        '
        Me.Option11.Location = New System.Drawing.Point(0, 4)
        Me.Option11.Name = "Option11"
        Me.Option11.Size = New System.Drawing.Size(138, 20)
        Me.Option11.Text = "Traitement de texte"
        '
        'Option10
        '
        Me.Option10.Location = New System.Drawing.Point(144, 4)
        Me.Option10.Name = "Option10"
        Me.Option10.Size = New System.Drawing.Size(125, 20)
        Me.Option10.Text = "Éditeur intégré"
        '
        'lblCro
        '
        Me.lblCro.Location = New System.Drawing.Point(8, 150)
        Me.lblCro.Name = "lblCro"
        Me.lblCro.Size = New System.Drawing.Size(110, 17)
        Me.lblCro.Text = "C.R.O. :"
        '
        '_SSPanel5_3
        '
        Me._SSPanel5_3.Location = New System.Drawing.Point(124, 147)
        Me._SSPanel5_3.Name = "_SSPanel5_3"
        Me._SSPanel5_3.Size = New System.Drawing.Size(270, 29)
        Me._SSPanel5_3.Controls.Add(Me.Option13)
        Me._SSPanel5_3.Controls.Add(Me.Option12)
        '
        'Option13
        '
        Me.Option13.Location = New System.Drawing.Point(0, 4)
        Me.Option13.Name = "Option13"
        Me.Option13.Size = New System.Drawing.Size(138, 20)
        Me.Option13.Text = "Traitement de texte"
        '
        'Option12
        '
        Me.Option12.Location = New System.Drawing.Point(144, 4)
        Me.Option12.Name = "Option12"
        Me.Option12.Size = New System.Drawing.Size(125, 20)
        Me.Option12.Text = "Éditeur intégré"
        '
        'lblListe
        '
        Me.lblListe.Location = New System.Drawing.Point(8, 184)
        Me.lblListe.Name = "lblListe"
        Me.lblListe.Size = New System.Drawing.Size(110, 17)
        Me.lblListe.Text = "Liste des dossiers :"
        '
        '_SSPanel5_4
        '
        Me._SSPanel5_4.Location = New System.Drawing.Point(124, 181)
        Me._SSPanel5_4.Name = "_SSPanel5_4"
        Me._SSPanel5_4.Size = New System.Drawing.Size(270, 29)
        Me._SSPanel5_4.Controls.Add(Me.Option16)
        Me._SSPanel5_4.Controls.Add(Me.Option17)
        '
        'Option16
        '
        Me.Option16.Location = New System.Drawing.Point(0, 4)
        Me.Option16.Name = "Option16"
        Me.Option16.Size = New System.Drawing.Size(138, 20)
        Me.Option16.Text = "Traitement de texte"
        '
        'Option17
        '
        Me.Option17.Location = New System.Drawing.Point(144, 4)
        Me.Option17.Name = "Option17"
        Me.Option17.Size = New System.Drawing.Size(125, 20)
        Me.Option17.Text = "Éditeur intégré"
        '
        'lblFlash
        '
        Me.lblFlash.Location = New System.Drawing.Point(8, 218)
        Me.lblFlash.Name = "lblFlash"
        Me.lblFlash.Size = New System.Drawing.Size(110, 17)
        Me.lblFlash.Text = "Fiche flash :"
        '
        '_SSPanel5_5
        '
        Me._SSPanel5_5.Location = New System.Drawing.Point(124, 215)
        Me._SSPanel5_5.Name = "_SSPanel5_5"
        Me._SSPanel5_5.Size = New System.Drawing.Size(270, 29)
        Me._SSPanel5_5.Controls.Add(Me.Option18)
        Me._SSPanel5_5.Controls.Add(Me.Option19)
        Me._SSPanel5_5.Controls.Add(Me.Option20)
        '
        'Option18
        '
        Me.Option18.Location = New System.Drawing.Point(0, 4)
        Me.Option18.Name = "Option18"
        Me.Option18.Size = New System.Drawing.Size(85, 20)
        Me.Option18.Text = "Texte"
        '
        'Option19
        '
        Me.Option19.Location = New System.Drawing.Point(91, 4)
        Me.Option19.Name = "Option19"
        Me.Option19.Size = New System.Drawing.Size(85, 20)
        Me.Option19.Text = "Intégré"
        '
        'Option20
        '
        Me.Option20.Location = New System.Drawing.Point(182, 4)
        Me.Option20.Name = "Option20"
        Me.Option20.Size = New System.Drawing.Size(85, 20)
        Me.Option20.Text = "Aucun"
        '
        'CheckimpO
        '
        Me.CheckimpO.Location = New System.Drawing.Point(8, 249)
        Me.CheckimpO.Name = "CheckimpO"
        Me.CheckimpO.Size = New System.Drawing.Size(400, 20)
        Me.CheckimpO.Text = "Ordonnance : imprimer la mise en forme"
        '
        'CheckimpC
        '
        Me.CheckimpC.Location = New System.Drawing.Point(8, 274)
        Me.CheckimpC.Name = "CheckimpC"
        Me.CheckimpC.Size = New System.Drawing.Size(400, 20)
        Me.CheckimpC.Text = "Consultation : imprimer la mise en forme"
        '
        'Frame5
        '
        Me.Frame5.Location = New System.Drawing.Point(414, 4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(310, 180)
        Me.Frame5.Text = "Modifier un modèle"
        Me.Frame5.Controls.Add(Me._SSOption1_0)
        Me.Frame5.Controls.Add(Me._SSOption1_1)
        Me.Frame5.Controls.Add(Me._SSOption1_2)
        Me.Frame5.Controls.Add(Me._SSOption1_3)
        Me.Frame5.Controls.Add(Me._SSOption1_4)
        Me.Frame5.Controls.Add(Me.Command4)
        '
        '_SSOption1_0
        '
        Me._SSOption1_0.Location = New System.Drawing.Point(8, 20)
        Me._SSOption1_0.Name = "_SSOption1_0"
        Me._SSOption1_0.Size = New System.Drawing.Size(290, 20)
        Me._SSOption1_0.Text = "Certificat"
        '
        '_SSOption1_1
        '
        Me._SSOption1_1.Location = New System.Drawing.Point(8, 45)
        Me._SSOption1_1.Name = "_SSOption1_1"
        Me._SSOption1_1.Size = New System.Drawing.Size(290, 20)
        Me._SSOption1_1.Text = "Courrier"
        '
        '_SSOption1_2
        '
        Me._SSOption1_2.Location = New System.Drawing.Point(8, 70)
        Me._SSOption1_2.Name = "_SSOption1_2"
        Me._SSOption1_2.Size = New System.Drawing.Size(290, 20)
        Me._SSOption1_2.Text = "C.R.O."
        '
        '_SSOption1_3
        '
        Me._SSOption1_3.Location = New System.Drawing.Point(8, 95)
        Me._SSOption1_3.Name = "_SSOption1_3"
        Me._SSOption1_3.Size = New System.Drawing.Size(290, 20)
        Me._SSOption1_3.Text = "Fiche flash"
        '
        '_SSOption1_4
        '
        Me._SSOption1_4.Location = New System.Drawing.Point(8, 120)
        Me._SSOption1_4.Name = "_SSOption1_4"
        Me._SSOption1_4.Size = New System.Drawing.Size(290, 20)
        Me._SSOption1_4.Text = "Liste des dossiers"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(8, 145)
        Me.Command4.Name = "Command4"
        Me.Command4.Size = New System.Drawing.Size(200, 24)
        Me.Command4.Text = "Modifier le modèle..."
        '
        '_sstab1_TabPage2
        '
        Me._sstab1_TabPage2.UseVisualStyleBackColor = True
        Me._sstab1_TabPage2.Name = "_sstab1_TabPage2"
        Me._sstab1_TabPage2.Size = New System.Drawing.Size(737, 286)
        Me._sstab1_TabPage2.Text = "Courrier"
        Me._sstab1_TabPage2.Controls.Add(Me.fraSample2)
        Me._sstab1_TabPage2.Controls.Add(Me._SSPanel5_6)
        '
        'fraSample2
        '
        Me.fraSample2.Location = New System.Drawing.Point(8, 4)
        Me.fraSample2.Name = "fraSample2"
        Me.fraSample2.Size = New System.Drawing.Size(400, 277)
        Me.fraSample2.Text = "Courrier"
        Me.fraSample2.Controls.Add(Me.CheckCourrierdef)
        Me.fraSample2.Controls.Add(Me.Checkcourrierassis)
        Me.fraSample2.Controls.Add(Me.Checkcourriersaisie)
        Me.fraSample2.Controls.Add(Me.Checktitrecourrier)
        Me.fraSample2.Controls.Add(Me.Label10)
        Me.fraSample2.Controls.Add(Me.Combo21)
        Me.fraSample2.Controls.Add(Me.Label11)
        Me.fraSample2.Controls.Add(Me.TextTitre)
        Me.fraSample2.Controls.Add(Me.Checkgenerer)
        Me.fraSample2.Controls.Add(Me.Checkcreersipas)
        Me.fraSample2.Controls.Add(Me.Checkcreersyste)
        Me.fraSample2.Controls.Add(Me.Label12)
        Me.fraSample2.Controls.Add(Me.TextMotif)
        '
        'CheckCourrierdef
        '
        Me.CheckCourrierdef.Location = New System.Drawing.Point(8, 20)
        Me.CheckCourrierdef.Name = "CheckCourrierdef"
        Me.CheckCourrierdef.Size = New System.Drawing.Size(400, 20)
        Me.CheckCourrierdef.Text = "Cocher « Indiqué » par défaut"
        '
        'Checkcourrierassis
        '
        Me.Checkcourrierassis.Location = New System.Drawing.Point(8, 45)
        Me.Checkcourrierassis.Name = "Checkcourrierassis"
        Me.Checkcourrierassis.Size = New System.Drawing.Size(400, 20)
        Me.Checkcourrierassis.Text = "Cocher « Assisté » par défaut"
        '
        'Checkcourriersaisie
        '
        Me.Checkcourriersaisie.Location = New System.Drawing.Point(8, 70)
        Me.Checkcourriersaisie.Name = "Checkcourriersaisie"
        Me.Checkcourriersaisie.Size = New System.Drawing.Size(400, 20)
        Me.Checkcourriersaisie.Text = "Ouvrir la saisie directement"
        '
        'Checktitrecourrier
        '
        Me.Checktitrecourrier.Location = New System.Drawing.Point(8, 95)
        Me.Checktitrecourrier.Name = "Checktitrecourrier"
        Me.Checktitrecourrier.Size = New System.Drawing.Size(400, 20)
        Me.Checktitrecourrier.Text = "Titre = nom du type de document"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 123)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Destinataire par défaut :"
        '
        'Combo21
        '
        Me.Combo21.Location = New System.Drawing.Point(184, 120)
        Me.Combo21.Name = "Combo21"
        Me.Combo21.Size = New System.Drawing.Size(205, 21)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.Text = "Titre :"
        '
        'TextTitre
        '
        Me.TextTitre.Location = New System.Drawing.Point(184, 146)
        Me.TextTitre.Name = "TextTitre"
        Me.TextTitre.Size = New System.Drawing.Size(205, 20)
        '
        'Checkgenerer
        '
        Me.Checkgenerer.Location = New System.Drawing.Point(8, 171)
        Me.Checkgenerer.Name = "Checkgenerer"
        Me.Checkgenerer.Size = New System.Drawing.Size(400, 20)
        Me.Checkgenerer.Text = "Demander avant de générer"
        '
        'Checkcreersipas
        '
        Me.Checkcreersipas.Location = New System.Drawing.Point(8, 196)
        Me.Checkcreersipas.Name = "Checkcreersipas"
        Me.Checkcreersipas.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersipas.Text = "Créer une consultation s'il n'y en a pas"
        '
        'Checkcreersyste
        '
        Me.Checkcreersyste.Location = New System.Drawing.Point(8, 221)
        Me.Checkcreersyste.Name = "Checkcreersyste"
        Me.Checkcreersyste.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersyste.Text = "Toujours créer une consultation"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 249)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(170, 17)
        Me.Label12.Text = "Motif de la consultation :"
        '
        'TextMotif
        '
        Me.TextMotif.Location = New System.Drawing.Point(184, 246)
        Me.TextMotif.Name = "TextMotif"
        Me.TextMotif.Size = New System.Drawing.Size(205, 20)
        '
        '_SSPanel5_6
        '
        Me._SSPanel5_6.Location = New System.Drawing.Point(414, 4)
        Me._SSPanel5_6.Name = "_SSPanel5_6"
        Me._SSPanel5_6.Size = New System.Drawing.Size(310, 129)
        Me._SSPanel5_6.Controls.Add(Me.Label44)
        Me._SSPanel5_6.Controls.Add(Me.OptionAcourrier)
        Me._SSPanel5_6.Controls.Add(Me.OptionScourrier)
        Me._SSPanel5_6.Controls.Add(Me._Label2_3)
        Me._SSPanel5_6.Controls.Add(Me.text_R_Courrier)
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(0, 7)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(300, 17)
        Me.Label44.Text = "Tri des modèles :"
        '
        'OptionAcourrier
        '
        Me.OptionAcourrier.Location = New System.Drawing.Point(0, 29)
        Me.OptionAcourrier.Name = "OptionAcourrier"
        Me.OptionAcourrier.Size = New System.Drawing.Size(300, 20)
        Me.OptionAcourrier.Text = "Par ordre alphabétique"
        '
        'OptionScourrier
        '
        Me.OptionScourrier.Location = New System.Drawing.Point(0, 54)
        Me.OptionScourrier.Name = "OptionScourrier"
        Me.OptionScourrier.Size = New System.Drawing.Size(300, 20)
        Me.OptionScourrier.Text = "Par identifiant"
        '
        '_Label2_3
        '
        Me._Label2_3.Location = New System.Drawing.Point(0, 82)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.Size = New System.Drawing.Size(300, 17)
        Me._Label2_3.Text = "Liste des courriers :"
        '
        'text_R_Courrier
        '
        Me.text_R_Courrier.Location = New System.Drawing.Point(0, 104)
        Me.text_R_Courrier.Name = "text_R_Courrier"
        Me.text_R_Courrier.Size = New System.Drawing.Size(300, 20)
        '
        '_sstab1_TabPage3
        '
        Me._sstab1_TabPage3.UseVisualStyleBackColor = True
        Me._sstab1_TabPage3.Name = "_sstab1_TabPage3"
        Me._sstab1_TabPage3.Size = New System.Drawing.Size(737, 286)
        Me._sstab1_TabPage3.Text = "C.R.O."
        Me._sstab1_TabPage3.Controls.Add(Me.FrameName)
        Me._sstab1_TabPage3.Controls.Add(Me._SSPanel5_7)
        '
        'FrameName
        '
        Me.FrameName.Location = New System.Drawing.Point(8, 4)
        Me.FrameName.Name = "FrameName"
        Me.FrameName.Size = New System.Drawing.Size(400, 277)
        Me.FrameName.Text = "C.R.O."
        Me.FrameName.Controls.Add(Me.Checkcrodef)
        Me.FrameName.Controls.Add(Me.Checkcroassis)
        Me.FrameName.Controls.Add(Me.Checkcrosaisie)
        Me.FrameName.Controls.Add(Me.Checktitrecro)
        Me.FrameName.Controls.Add(Me.Label13)
        Me.FrameName.Controls.Add(Me.Combo22)
        Me.FrameName.Controls.Add(Me.lblTitreCro)
        Me.FrameName.Controls.Add(Me.TextTitre2)
        Me.FrameName.Controls.Add(Me.Checkgenerer2)
        Me.FrameName.Controls.Add(Me.Checkcreersipas2)
        Me.FrameName.Controls.Add(Me.Checkcreersyste2)
        Me.FrameName.Controls.Add(Me.lblMotifCro)
        Me.FrameName.Controls.Add(Me.TextMotif2)
        '
        'Checkcrodef
        '
        Me.Checkcrodef.Location = New System.Drawing.Point(8, 20)
        Me.Checkcrodef.Name = "Checkcrodef"
        Me.Checkcrodef.Size = New System.Drawing.Size(400, 20)
        Me.Checkcrodef.Text = "Cocher « Indiqué » par défaut"
        '
        'Checkcroassis
        '
        Me.Checkcroassis.Location = New System.Drawing.Point(8, 45)
        Me.Checkcroassis.Name = "Checkcroassis"
        Me.Checkcroassis.Size = New System.Drawing.Size(400, 20)
        Me.Checkcroassis.Text = "Cocher « Assisté » par défaut"
        '
        'Checkcrosaisie
        '
        Me.Checkcrosaisie.Location = New System.Drawing.Point(8, 70)
        Me.Checkcrosaisie.Name = "Checkcrosaisie"
        Me.Checkcrosaisie.Size = New System.Drawing.Size(400, 20)
        Me.Checkcrosaisie.Text = "Ouvrir la saisie directement"
        '
        'Checktitrecro
        '
        Me.Checktitrecro.Location = New System.Drawing.Point(8, 95)
        Me.Checktitrecro.Name = "Checktitrecro"
        Me.Checktitrecro.Size = New System.Drawing.Size(400, 20)
        Me.Checktitrecro.Text = "Titre = nom du type de document"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 17)
        Me.Label13.Text = "Destinataire par défaut :"
        '
        'Combo22
        '
        Me.Combo22.Location = New System.Drawing.Point(184, 120)
        Me.Combo22.Name = "Combo22"
        Me.Combo22.Size = New System.Drawing.Size(205, 21)
        '
        'lblTitreCro
        '
        Me.lblTitreCro.Location = New System.Drawing.Point(8, 149)
        Me.lblTitreCro.Name = "lblTitreCro"
        Me.lblTitreCro.Size = New System.Drawing.Size(170, 17)
        Me.lblTitreCro.Text = "Titre :"
        '
        'TextTitre2
        '
        Me.TextTitre2.Location = New System.Drawing.Point(184, 146)
        Me.TextTitre2.Name = "TextTitre2"
        Me.TextTitre2.Size = New System.Drawing.Size(205, 20)
        '
        'Checkgenerer2
        '
        Me.Checkgenerer2.Location = New System.Drawing.Point(8, 171)
        Me.Checkgenerer2.Name = "Checkgenerer2"
        Me.Checkgenerer2.Size = New System.Drawing.Size(400, 20)
        Me.Checkgenerer2.Text = "Demander avant de générer"
        '
        'Checkcreersipas2
        '
        Me.Checkcreersipas2.Location = New System.Drawing.Point(8, 196)
        Me.Checkcreersipas2.Name = "Checkcreersipas2"
        Me.Checkcreersipas2.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersipas2.Text = "Créer une consultation s'il n'y en a pas"
        '
        'Checkcreersyste2
        '
        Me.Checkcreersyste2.Location = New System.Drawing.Point(8, 221)
        Me.Checkcreersyste2.Name = "Checkcreersyste2"
        Me.Checkcreersyste2.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersyste2.Text = "Toujours créer une consultation"
        '
        'lblMotifCro
        '
        Me.lblMotifCro.Location = New System.Drawing.Point(8, 249)
        Me.lblMotifCro.Name = "lblMotifCro"
        Me.lblMotifCro.Size = New System.Drawing.Size(170, 17)
        Me.lblMotifCro.Text = "Motif de la consultation :"
        '
        'TextMotif2
        '
        Me.TextMotif2.Location = New System.Drawing.Point(184, 246)
        Me.TextMotif2.Name = "TextMotif2"
        Me.TextMotif2.Size = New System.Drawing.Size(205, 20)
        '
        '_SSPanel5_7
        '
        Me._SSPanel5_7.Location = New System.Drawing.Point(414, 4)
        Me._SSPanel5_7.Name = "_SSPanel5_7"
        Me._SSPanel5_7.Size = New System.Drawing.Size(310, 254)
        Me._SSPanel5_7.Controls.Add(Me.Label45)
        Me._SSPanel5_7.Controls.Add(Me.OptionAcro)
        Me._SSPanel5_7.Controls.Add(Me.OptionScro)
        Me._SSPanel5_7.Controls.Add(Me.Label14)
        Me._SSPanel5_7.Controls.Add(Me.text_R_CRO)
        Me._SSPanel5_7.Controls.Add(Me.SSCheck1)
        Me._SSPanel5_7.Controls.Add(Me.lblTitre0)
        Me._SSPanel5_7.Controls.Add(Me._Text3_0)
        Me._SSPanel5_7.Controls.Add(Me._Label7_0)
        Me._SSPanel5_7.Controls.Add(Me._Text3_1)
        Me._SSPanel5_7.Controls.Add(Me._Label7_1)
        Me._SSPanel5_7.Controls.Add(Me._Text3_2)
        Me._SSPanel5_7.Controls.Add(Me._Label7_2)
        Me._SSPanel5_7.Controls.Add(Me._Text3_3)
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(0, 7)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(300, 17)
        Me.Label45.Text = "Tri des modèles :"
        '
        'OptionAcro
        '
        Me.OptionAcro.Location = New System.Drawing.Point(0, 29)
        Me.OptionAcro.Name = "OptionAcro"
        Me.OptionAcro.Size = New System.Drawing.Size(300, 20)
        Me.OptionAcro.Text = "Par ordre alphabétique"
        '
        'OptionScro
        '
        Me.OptionScro.Location = New System.Drawing.Point(0, 54)
        Me.OptionScro.Name = "OptionScro"
        Me.OptionScro.Size = New System.Drawing.Size(300, 20)
        Me.OptionScro.Text = "Par identifiant"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(0, 82)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(300, 17)
        Me.Label14.Text = "Liste des C.R.O. :"
        '
        'text_R_CRO
        '
        Me.text_R_CRO.Location = New System.Drawing.Point(0, 104)
        Me.text_R_CRO.Name = "text_R_CRO"
        Me.text_R_CRO.Size = New System.Drawing.Size(300, 20)
        '
        'SSCheck1
        '
        Me.SSCheck1.Location = New System.Drawing.Point(0, 129)
        Me.SSCheck1.Name = "SSCheck1"
        Me.SSCheck1.Size = New System.Drawing.Size(300, 20)
        Me.SSCheck1.Text = "Titres différents selon le type :"
        '
        'lblTitre0
        '
        Me.lblTitre0.Location = New System.Drawing.Point(0, 157)
        Me.lblTitre0.Name = "lblTitre0"
        Me.lblTitre0.Size = New System.Drawing.Size(130, 17)
        Me.lblTitre0.Text = "Général :"
        '
        '_Text3_0
        '
        Me._Text3_0.Location = New System.Drawing.Point(136, 154)
        Me._Text3_0.Name = "_Text3_0"
        Me._Text3_0.Size = New System.Drawing.Size(165, 20)
        '
        '_Label7_0
        '
        Me._Label7_0.Location = New System.Drawing.Point(0, 182)
        Me._Label7_0.Name = "_Label7_0"
        Me._Label7_0.Size = New System.Drawing.Size(130, 17)
        Me._Label7_0.Text = "Nouveau :"
        '
        '_Text3_1
        '
        Me._Text3_1.Location = New System.Drawing.Point(136, 179)
        Me._Text3_1.Name = "_Text3_1"
        Me._Text3_1.Size = New System.Drawing.Size(165, 20)
        '
        '_Label7_1
        '
        Me._Label7_1.Location = New System.Drawing.Point(0, 207)
        Me._Label7_1.Name = "_Label7_1"
        Me._Label7_1.Size = New System.Drawing.Size(130, 17)
        Me._Label7_1.Text = "Ancien :"
        '
        '_Text3_2
        '
        Me._Text3_2.Location = New System.Drawing.Point(136, 204)
        Me._Text3_2.Name = "_Text3_2"
        Me._Text3_2.Size = New System.Drawing.Size(165, 20)
        '
        '_Label7_2
        '
        Me._Label7_2.Location = New System.Drawing.Point(0, 232)
        Me._Label7_2.Name = "_Label7_2"
        Me._Label7_2.Size = New System.Drawing.Size(130, 17)
        Me._Label7_2.Text = "Type :"
        '
        '_Text3_3
        '
        Me._Text3_3.Location = New System.Drawing.Point(136, 229)
        Me._Text3_3.Name = "_Text3_3"
        Me._Text3_3.Size = New System.Drawing.Size(165, 20)
        '
        '_sstab1_TabPage4
        '
        Me._sstab1_TabPage4.UseVisualStyleBackColor = True
        Me._sstab1_TabPage4.Name = "_sstab1_TabPage4"
        Me._sstab1_TabPage4.Size = New System.Drawing.Size(737, 135)
        Me._sstab1_TabPage4.Text = "Certificat"
        Me._sstab1_TabPage4.Controls.Add(Me.fraSample3)
        '
        'fraSample3
        '
        Me.fraSample3.Location = New System.Drawing.Point(8, 4)
        Me.fraSample3.Name = "fraSample3"
        Me.fraSample3.Size = New System.Drawing.Size(400, 126)
        Me.fraSample3.Text = "Certificat"
        Me.fraSample3.Controls.Add(Me.Checkcertifdef)
        Me.fraSample3.Controls.Add(Me.Checkcreersipas3)
        Me.fraSample3.Controls.Add(Me.Checkcreersyste3)
        Me.fraSample3.Controls.Add(Me.lblMotifCert)
        Me.fraSample3.Controls.Add(Me.TextMotif3)
        '
        'Checkcertifdef
        '
        Me.Checkcertifdef.Location = New System.Drawing.Point(8, 20)
        Me.Checkcertifdef.Name = "Checkcertifdef"
        Me.Checkcertifdef.Size = New System.Drawing.Size(400, 20)
        Me.Checkcertifdef.Text = "Cocher « Indiqué » par défaut"
        '
        'Checkcreersipas3
        '
        Me.Checkcreersipas3.Location = New System.Drawing.Point(8, 45)
        Me.Checkcreersipas3.Name = "Checkcreersipas3"
        Me.Checkcreersipas3.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersipas3.Text = "Créer une consultation s'il n'y en a pas"
        '
        'Checkcreersyste3
        '
        Me.Checkcreersyste3.Location = New System.Drawing.Point(8, 70)
        Me.Checkcreersyste3.Name = "Checkcreersyste3"
        Me.Checkcreersyste3.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersyste3.Text = "Toujours créer une consultation"
        '
        'lblMotifCert
        '
        Me.lblMotifCert.Location = New System.Drawing.Point(8, 98)
        Me.lblMotifCert.Name = "lblMotifCert"
        Me.lblMotifCert.Size = New System.Drawing.Size(170, 17)
        Me.lblMotifCert.Text = "Motif de la consultation :"
        '
        'TextMotif3
        '
        Me.TextMotif3.Location = New System.Drawing.Point(184, 95)
        Me.TextMotif3.Name = "TextMotif3"
        Me.TextMotif3.Size = New System.Drawing.Size(205, 20)
        '
        '_sstab1_TabPage5
        '
        Me._sstab1_TabPage5.UseVisualStyleBackColor = True
        Me._sstab1_TabPage5.Name = "_sstab1_TabPage5"
        Me._sstab1_TabPage5.Size = New System.Drawing.Size(737, 190)
        Me._sstab1_TabPage5.Text = "Correspondance"
        Me._sstab1_TabPage5.Controls.Add(Me.Frame11)
        Me._sstab1_TabPage5.Controls.Add(Me.GroupBox2)
        '
        'Frame11
        '
        Me.Frame11.Location = New System.Drawing.Point(8, 4)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(400, 181)
        Me.Frame11.Text = "Correspondance"
        Me.Frame11.Controls.Add(Me.Label_type)
        Me.Frame11.Controls.Add(Me.Combo_type)
        Me.Frame11.Controls.Add(Me.Checkcorresdef)
        Me.Frame11.Controls.Add(Me.Checkcreersipas4)
        Me.Frame11.Controls.Add(Me.Checkcreersyste4)
        Me.Frame11.Controls.Add(Me.lblMotifCor)
        Me.Frame11.Controls.Add(Me.TextMotif4)
        Me.Frame11.Controls.Add(Me.lblScan)
        Me.Frame11.Controls.Add(Me.Text43)
        Me.Frame11.Controls.Add(Me.btpar)
        '
        'Label_type
        '
        Me.Label_type.Location = New System.Drawing.Point(8, 23)
        Me.Label_type.Name = "Label_type"
        Me.Label_type.Size = New System.Drawing.Size(170, 17)
        Me.Label_type.Text = "Type par défaut :"
        '
        'Combo_type
        '
        Me.Combo_type.Location = New System.Drawing.Point(184, 20)
        Me.Combo_type.Name = "Combo_type"
        Me.Combo_type.Size = New System.Drawing.Size(205, 21)
        '
        'Checkcorresdef
        '
        Me.Checkcorresdef.Location = New System.Drawing.Point(8, 46)
        Me.Checkcorresdef.Name = "Checkcorresdef"
        Me.Checkcorresdef.Size = New System.Drawing.Size(400, 20)
        Me.Checkcorresdef.Text = "Cocher « Indiqué » par défaut"
        '
        'Checkcreersipas4
        '
        Me.Checkcreersipas4.Location = New System.Drawing.Point(8, 71)
        Me.Checkcreersipas4.Name = "Checkcreersipas4"
        Me.Checkcreersipas4.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersipas4.Text = "Créer une consultation s'il n'y en a pas"
        '
        'Checkcreersyste4
        '
        Me.Checkcreersyste4.Location = New System.Drawing.Point(8, 96)
        Me.Checkcreersyste4.Name = "Checkcreersyste4"
        Me.Checkcreersyste4.Size = New System.Drawing.Size(400, 20)
        Me.Checkcreersyste4.Text = "Toujours créer une consultation"
        '
        'lblMotifCor
        '
        Me.lblMotifCor.Location = New System.Drawing.Point(8, 124)
        Me.lblMotifCor.Name = "lblMotifCor"
        Me.lblMotifCor.Size = New System.Drawing.Size(170, 17)
        Me.lblMotifCor.Text = "Motif de la consultation :"
        '
        'TextMotif4
        '
        Me.TextMotif4.Location = New System.Drawing.Point(184, 121)
        Me.TextMotif4.Name = "TextMotif4"
        Me.TextMotif4.Size = New System.Drawing.Size(205, 20)
        '
        'lblScan
        '
        Me.lblScan.Location = New System.Drawing.Point(8, 149)
        Me.lblScan.Name = "lblScan"
        Me.lblScan.Size = New System.Drawing.Size(170, 17)
        Me.lblScan.Text = "Numérisation :"
        '
        'Text43
        '
        Me.Text43.Location = New System.Drawing.Point(184, 146)
        Me.Text43.Name = "Text43"
        Me.Text43.Size = New System.Drawing.Size(180, 20)
        '
        'btpar
        '
        Me.btpar.Location = New System.Drawing.Point(370, 146)
        Me.btpar.Name = "btpar"
        Me.btpar.Size = New System.Drawing.Size(34, 24)
        Me.btpar.Text = "..."
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(414, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 144)
        Me.GroupBox2.Text = "Tri"
        Me.GroupBox2.Controls.Add(Me.Label_fond)
        Me.GroupBox2.Controls.Add(Me._picOptions_1)
        Me.GroupBox2.Controls.Add(Me.lblTriT)
        Me.GroupBox2.Controls.Add(Me._picOptions_2)
        '
        'Label_fond
        '
        Me.Label_fond.Location = New System.Drawing.Point(8, 23)
        Me.Label_fond.Name = "Label_fond"
        Me.Label_fond.Size = New System.Drawing.Size(290, 17)
        Me.Label_fond.Text = "Modèles :"
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(8, 45)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Size = New System.Drawing.Size(290, 29)
        Me._picOptions_1.Controls.Add(Me.OptionAcorres)
        Me._picOptions_1.Controls.Add(Me.OptionScorres)
        '
        'OptionAcorres
        '
        Me.OptionAcorres.Location = New System.Drawing.Point(0, 4)
        Me.OptionAcorres.Name = "OptionAcorres"
        Me.OptionAcorres.Size = New System.Drawing.Size(140, 20)
        Me.OptionAcorres.Text = "Alphabétique"
        '
        'OptionScorres
        '
        Me.OptionScorres.Location = New System.Drawing.Point(146, 4)
        Me.OptionScorres.Name = "OptionScorres"
        Me.OptionScorres.Size = New System.Drawing.Size(140, 20)
        Me.OptionScorres.Text = "Par identifiant"
        '
        'lblTriT
        '
        Me.lblTriT.Location = New System.Drawing.Point(8, 82)
        Me.lblTriT.Name = "lblTriT"
        Me.lblTriT.Size = New System.Drawing.Size(290, 17)
        Me.lblTriT.Text = "Types :"
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(8, 104)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(290, 29)
        Me._picOptions_2.Controls.Add(Me.RadioButton2)
        Me._picOptions_2.Controls.Add(Me.RadioButton1)
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(0, 4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(140, 20)
        Me.RadioButton2.Text = "Alphabétique"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(146, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(140, 20)
        Me.RadioButton1.Text = "Par identifiant"
        '
        '_sstab1_TabPage6
        '
        Me._sstab1_TabPage6.UseVisualStyleBackColor = True
        Me._sstab1_TabPage6.Name = "_sstab1_TabPage6"
        Me._sstab1_TabPage6.Size = New System.Drawing.Size(737, 228)
        Me._sstab1_TabPage6.Text = "Listes"
        Me._sstab1_TabPage6.Controls.Add(Me.Label15)
        Me._sstab1_TabPage6.Controls.Add(Me.Label1)
        Me._sstab1_TabPage6.Controls.Add(Me.Button1)
        Me._sstab1_TabPage6.Controls.Add(Me.Label2)
        Me._sstab1_TabPage6.Controls.Add(Me.Button2)
        Me._sstab1_TabPage6.Controls.Add(Me.Label3)
        Me._sstab1_TabPage6.Controls.Add(Me.Button3)
        Me._sstab1_TabPage6.Controls.Add(Me.Label4)
        Me._sstab1_TabPage6.Controls.Add(Me.Button4)
        Me._sstab1_TabPage6.Controls.Add(Me.Label5)
        Me._sstab1_TabPage6.Controls.Add(Me.Button5)
        Me._sstab1_TabPage6.Controls.Add(Me.Label6)
        Me._sstab1_TabPage6.Controls.Add(Me.Button6)
        Me._sstab1_TabPage6.Controls.Add(Me.lblLexique)
        Me._sstab1_TabPage6.Controls.Add(Me.TextBoxLexique)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(400, 17)
        Me.Label15.Text = "Affichage des listes :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 17)
        Me.Label1.Text = "Certificats :"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(214, 29)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 24)
        Me.Button1.Text = "Affichage..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 17)
        Me.Label2.Text = "Courriers (modèles) :"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(214, 58)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 24)
        Me.Button2.Text = "Affichage..."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 17)
        Me.Label3.Text = "Courriers (documents) :"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(214, 87)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 24)
        Me.Button3.Text = "Affichage..."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 17)
        Me.Label4.Text = "C.R.O. (modèles) :"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(214, 116)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 24)
        Me.Button4.Text = "Affichage..."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 17)
        Me.Label5.Text = "C.R.O. (documents) :"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(214, 145)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 24)
        Me.Button5.Text = "Affichage..."
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 17)
        Me.Label6.Text = "Correspondance :"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(214, 174)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 24)
        Me.Button6.Text = "Affichage..."
        '
        'lblLexique
        '
        Me.lblLexique.Location = New System.Drawing.Point(8, 206)
        Me.lblLexique.Name = "lblLexique"
        Me.lblLexique.Size = New System.Drawing.Size(200, 17)
        Me.lblLexique.Text = "Lexique :"
        '
        'TextBoxLexique
        '
        Me.TextBoxLexique.Location = New System.Drawing.Point(214, 203)
        Me.TextBoxLexique.Name = "TextBoxLexique"
        Me.TextBoxLexique.Size = New System.Drawing.Size(320, 20)
        '
        '_sstab1_TabPage7
        '
        Me._sstab1_TabPage7.UseVisualStyleBackColor = True
        Me._sstab1_TabPage7.Name = "_sstab1_TabPage7"
        Me._sstab1_TabPage7.Size = New System.Drawing.Size(737, 79)
        Me._sstab1_TabPage7.Text = "Options"
        Me._sstab1_TabPage7.Controls.Add(Me.cbWIA)
        Me._sstab1_TabPage7.Controls.Add(Me.cbINSAutoCourrier)
        Me._sstab1_TabPage7.Controls.Add(Me.CheckNomFichier)
        '
        'cbWIA
        '
        Me.cbWIA.Location = New System.Drawing.Point(8, 4)
        Me.cbWIA.Name = "cbWIA"
        Me.cbWIA.Size = New System.Drawing.Size(400, 20)
        Me.cbWIA.Text = "Numériser avec WIA"
        '
        'cbINSAutoCourrier
        '
        Me.cbINSAutoCourrier.Location = New System.Drawing.Point(8, 29)
        Me.cbINSAutoCourrier.Name = "cbINSAutoCourrier"
        Me.cbINSAutoCourrier.Size = New System.Drawing.Size(400, 20)
        Me.cbINSAutoCourrier.Text = "INS automatique dans les courriers"
        '
        'CheckNomFichier
        '
        Me.CheckNomFichier.Location = New System.Drawing.Point(8, 54)
        Me.CheckNomFichier.Name = "CheckNomFichier"
        Me.CheckNomFichier.Size = New System.Drawing.Size(400, 20)
        Me.CheckNomFichier.Text = "Nom du document = nom du fichier"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(4, 456)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(745, 41)
        Me.GroupBox1.Controls.Add(Me.btOK)
        Me.GroupBox1.Controls.Add(Me.cmdCancel)
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(488, 6)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(125, 24)
        Me.btOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(619, 6)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(125, 24)
        Me.cmdCancel.Text = "Annuler"
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Visible = False
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Visible = False
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Visible = False
        Me.btarchive.Name = "btarchive"
        Me.btarchive.Visible = False
        Me.Text1.Name = "Text1"
        Me.Text1.Visible = False
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Visible = False
        Me._PanelETT_0.Name = "_PanelETT_0"
        Me._PanelETT_0.Visible = False
        Me._PanelETT_1.Name = "_PanelETT_1"
        Me._PanelETT_1.Visible = False
        Me._PanelETT_2.Name = "_PanelETT_2"
        Me._PanelETT_2.Visible = False
        Me._PanelETT_3.Name = "_PanelETT_3"
        Me._PanelETT_3.Visible = False
        Me._PanelETT_4.Name = "_PanelETT_4"
        Me._PanelETT_4.Visible = False
        Me._PanelETT_5.Name = "_PanelETT_5"
        Me._PanelETT_5.Visible = False
        Me._PanelETT_6.Name = "_PanelETT_6"
        Me._PanelETT_6.Visible = False
        Me._PanelETT_7.Name = "_PanelETT_7"
        Me._PanelETT_7.Visible = False
        Me._PanelETT_8.Name = "_PanelETT_8"
        Me._PanelETT_8.Visible = False
        Me._PanelETT_9.Name = "_PanelETT_9"
        Me._PanelETT_9.Visible = False
        Me._PanelETT_10.Name = "_PanelETT_10"
        Me._PanelETT_10.Visible = False
        Me._PanelETT_11.Name = "_PanelETT_11"
        Me._PanelETT_11.Visible = False
        Me._PanelETT_12.Name = "_PanelETT_12"
        Me._PanelETT_12.Visible = False
        Me._PanelETT_13.Name = "_PanelETT_13"
        Me._PanelETT_13.Visible = False
        Me._PanelETT_14.Name = "_PanelETT_14"
        Me._PanelETT_14.Visible = False
        Me.ListView2.Visible = False
        Me.RTB7.Multiline = False
        Me.RTB6.Multiline = False
        Me.RTB14.Multiline = False
        Me.RTB13.Multiline = False
        Me.RTB12.Multiline = False
        Me.RTB11.Multiline = False
        Me.RTB10.Multiline = False
        Me.RTB9.Multiline = False
        Me.RTB8.Multiline = False
        Me.RTB5.Multiline = False
        Me.RTB4.Multiline = False
        Me.RTB3.Multiline = False
        Me.RTB2.Multiline = False
        Me.RTB1.Multiline = False
        Me.RTB0.Multiline = False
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
        'form
        '
        Me.ClientSize = New System.Drawing.Size(755, 494)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "FormparamEtete"
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.sstab1)
        Me.Controls.Add(Me.GroupBox1)
        Me.GroupBox1.ResumeLayout(False)
        Me._sstab1_TabPage7.ResumeLayout(False)
        Me._sstab1_TabPage6.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me._sstab1_TabPage5.ResumeLayout(False)
        Me.fraSample3.ResumeLayout(False)
        Me._sstab1_TabPage4.ResumeLayout(False)
        Me._SSPanel5_7.ResumeLayout(False)
        Me.FrameName.ResumeLayout(False)
        Me._sstab1_TabPage3.ResumeLayout(False)
        Me._SSPanel5_6.ResumeLayout(False)
        Me.fraSample2.ResumeLayout(False)
        Me._sstab1_TabPage2.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me._SSPanel5_5.ResumeLayout(False)
        Me._SSPanel5_4.ResumeLayout(False)
        Me._SSPanel5_3.ResumeLayout(False)
        Me._SSPanel5_2.ResumeLayout(False)
        Me._SSPanel5_1.ResumeLayout(False)
        Me._SSPanel5_0.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me._sstab1_TabPage1.ResumeLayout(False)
        Me.SSPanel11.ResumeLayout(False)
        Me._sstab1_TabPage0.ResumeLayout(False)
        Me.sstab1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
