Partial Class formparamLien

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Friend WithEvents SSCheck10 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_msordo As System.Windows.Forms.Button
    Friend WithEvents CheckActiverINSI As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_MAIL As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_msordo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCIBA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckColorAgenda As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMC As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSiRDV As System.Windows.Forms.CheckBox
    Friend WithEvents Checka As System.Windows.Forms.CheckBox
    Friend WithEvents Checkcps As System.Windows.Forms.CheckBox
    Friend WithEvents Checkp As System.Windows.Forms.CheckBox
    Friend WithEvents ComboLecteur As System.Windows.Forms.ComboBox
    Friend WithEvents Frame_lienag As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents RadioButton_msordo1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_msordo2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_msordo3 As System.Windows.Forms.RadioButton
    Friend WithEvents SSCheck3 As System.Windows.Forms.CheckBox
    Friend WithEvents SSPanel1 As System.Windows.Forms.Label
    Friend WithEvents SSPanel2 As System.Windows.Forms.Label
    Friend WithEvents Text30 As System.Windows.Forms.TextBox
    Friend WithEvents Text31 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Adresse As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Port As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_SMTP As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_exemsordo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_msordo As System.Windows.Forms.TextBox
    Friend WithEvents cbEnvoiDMPSansAut As System.Windows.Forms.CheckBox
    Friend WithEvents cbRecupDocsDMP As System.Windows.Forms.CheckBox
    Friend WithEvents cbSSL As System.Windows.Forms.CheckBox
    Friend WithEvents combo20 As System.Windows.Forms.ComboBox
    Friend WithEvents rbAPCVQualifie As System.Windows.Forms.RadioButton
    Friend WithEvents rbAPCVRecupere As System.Windows.Forms.RadioButton
    Friend WithEvents tbDelaiDMP As System.Windows.Forms.TextBox
    Friend WithEvents tbMdpSMTP As System.Windows.Forms.TextBox
    Friend WithEvents text_instanceDMP As System.Windows.Forms.TextBox
    Friend WithEvents text_posteDMP As System.Windows.Forms.TextBox
    Friend WithEvents Button_exemsordo As System.Windows.Forms.Button
    Friend WithEvents TabINSI As System.Windows.Forms.TabPage
    Friend WithEvents TabPageMail As System.Windows.Forms.TabPage
    Friend WithEvents TabRofim As System.Windows.Forms.TabPage
    Friend WithEvents SSTab1 As System.Windows.Forms.TabControl
    Private _rg_1 As System.Windows.Forms.Panel
    Private _rg_2 As System.Windows.Forms.Panel
    Private _rg_3 As System.Windows.Forms.Panel
    Private _rg_4 As System.Windows.Forms.Panel

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.text_bdDMP = New System.Windows.Forms.TextBox()
        Me._Command_des_1 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckActiverDMP = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBoxMsSante = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.btRecupMails = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbExterne = New System.Windows.Forms.RadioButton()
        Me.rbInterne = New System.Windows.Forms.RadioButton()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbAdresseRetourMsSante = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cbFreqMajAutoAnnuaire = New System.Windows.Forms.ComboBox()
        Me.cbNumSerieVitale = New System.Windows.Forms.CheckBox()
        Me.cbNumSerieCPS = New System.Windows.Forms.CheckBox()
        Me.comboListeCPS = New System.Windows.Forms.ComboBox()
        Me.comboListeVitale = New System.Windows.Forms.ComboBox()
        Me.cbIntegrerVSM = New System.Windows.Forms.CheckBox()
        Me.LabelActiverINSI = New System.Windows.Forms.Label()
        Me.CheckPSC = New System.Windows.Forms.CheckBox()
        Me.cbCourriersMssante = New System.Windows.Forms.CheckBox()
        Me.cbPrescMssante = New System.Windows.Forms.CheckBox()
        Me.cbResultatRecu = New System.Windows.Forms.CheckBox()
        Me.cbEnvoiAutoDMP = New System.Windows.Forms.CheckBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbConnectionSecreteParDefaut = New System.Windows.Forms.CheckBox()
        Me.tbEmetteurs = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbPass = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btAjoutMssante = New System.Windows.Forms.Button()
        Me.tbMailMssante = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.SSCheck10 = New System.Windows.Forms.CheckBox()
        Me.Button_msordo = New System.Windows.Forms.Button()
        Me.CheckActiverINSI = New System.Windows.Forms.CheckBox()
        Me.CheckBox_MAIL = New System.Windows.Forms.CheckBox()
        Me.CheckBox_msordo = New System.Windows.Forms.CheckBox()
        Me.CheckCIBA = New System.Windows.Forms.CheckBox()
        Me.CheckColorAgenda = New System.Windows.Forms.CheckBox()
        Me.CheckMC = New System.Windows.Forms.CheckBox()
        Me.CheckSiRDV = New System.Windows.Forms.CheckBox()
        Me.Checka = New System.Windows.Forms.CheckBox()
        Me.Checkcps = New System.Windows.Forms.CheckBox()
        Me.Checkp = New System.Windows.Forms.CheckBox()
        Me.ComboLecteur = New System.Windows.Forms.ComboBox()
        Me.Frame_lienag = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.RadioButton_msordo1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_msordo2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_msordo3 = New System.Windows.Forms.RadioButton()
        Me.SSCheck3 = New System.Windows.Forms.CheckBox()
        Me.SSPanel1 = New System.Windows.Forms.Label()
        Me.SSPanel2 = New System.Windows.Forms.Label()
        Me.Text30 = New System.Windows.Forms.TextBox()
        Me.Text31 = New System.Windows.Forms.TextBox()
        Me.TextBox_Adresse = New System.Windows.Forms.TextBox()
        Me.TextBox_Port = New System.Windows.Forms.TextBox()
        Me.TextBox_SMTP = New System.Windows.Forms.TextBox()
        Me.TextBox_exemsordo = New System.Windows.Forms.TextBox()
        Me.TextBox_msordo = New System.Windows.Forms.TextBox()
        Me.cbEnvoiDMPSansAut = New System.Windows.Forms.CheckBox()
        Me.cbRecupDocsDMP = New System.Windows.Forms.CheckBox()
        Me.cbSSL = New System.Windows.Forms.CheckBox()
        Me.combo20 = New System.Windows.Forms.ComboBox()
        Me.rbAPCVQualifie = New System.Windows.Forms.RadioButton()
        Me.rbAPCVRecupere = New System.Windows.Forms.RadioButton()
        Me.tbDelaiDMP = New System.Windows.Forms.TextBox()
        Me.tbMdpSMTP = New System.Windows.Forms.TextBox()
        Me.text_instanceDMP = New System.Windows.Forms.TextBox()
        Me.text_posteDMP = New System.Windows.Forms.TextBox()
        Me.Button_exemsordo = New System.Windows.Forms.Button()
        Me.TabINSI = New System.Windows.Forms.TabPage()
        Me.TabPageMail = New System.Windows.Forms.TabPage()
        Me.TabRofim = New System.Windows.Forms.TabPage()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.btOK = New Button()
        Me.Checklecteur = New CheckBox()
        Me.Label14 = New Label()
        Me.Button_choix_types = New Button()
        Me.cbAutoDetectLecteurs = New CheckBox()
        Me._rg_1 = New System.Windows.Forms.Panel()
        Me._rg_2 = New System.Windows.Forms.Panel()
        Me._rg_3 = New System.Windows.Forms.Panel()
        Me._rg_4 = New System.Windows.Forms.Panel()
        Me.TableAdapterManager1 = New IxraNix.ixranixcDataSetTableAdapters.TableAdapterManager()
        Me.Email = New System.Windows.Forms.ColumnHeader()
        Me.GroupBoxMsSante.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Frame_lienag.SuspendLayout()
        Me.TabINSI.SuspendLayout()
        Me.TabPageMail.SuspendLayout()
        Me.TabRofim.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 17)
        Me.Label8.Text = "Label8"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 17)
        Me.Label4.Text = "Label4"
        '
        'text_bdDMP
        '
        Me.text_bdDMP.Location = New System.Drawing.Point(6, 62)
        Me.text_bdDMP.Name = "text_bdDMP"
        Me.text_bdDMP.Size = New System.Drawing.Size(170, 20)
        '
        '_Command_des_1
        '
        Me._Command_des_1.Location = New System.Drawing.Point(6, 86)
        Me._Command_des_1.Name = "_Command_des_1"
        Me._Command_des_1.Size = New System.Drawing.Size(110, 25)
        Me._Command_des_1.Text = "Command_des_1"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 115)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(170, 17)
        Me.Label13.Text = "Label13"
        '
        'CheckActiverDMP
        '
        Me.CheckActiverDMP.Location = New System.Drawing.Point(6, 136)
        Me.CheckActiverDMP.Name = "CheckActiverDMP"
        Me.CheckActiverDMP.Size = New System.Drawing.Size(230, 20)
        Me.CheckActiverDMP.Text = "CheckActiverDMP"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(6, 160)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 48)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 17)
        Me.Label9.Text = "Label9"
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(6, 233)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(64, 48)
        '
        'PictureBox5
        '
        Me.PictureBox5.Location = New System.Drawing.Point(6, 285)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(64, 48)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 337)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 17)
        Me.Label18.Text = "Label18"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 358)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(170, 17)
        Me.Label17.Text = "Label17"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 379)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(170, 17)
        Me.Label16.Text = "Label16"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(244, 20)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(64, 48)
        '
        'PictureBox7
        '
        Me.PictureBox7.Location = New System.Drawing.Point(244, 72)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(64, 48)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(244, 124)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(170, 17)
        Me.Label20.Text = "Label20"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(244, 145)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 17)
        Me.Label19.Text = "Label19"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(244, 166)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(170, 17)
        Me.Label22.Text = "Label22"
        '
        'GroupBoxMsSante
        '
        Me.GroupBoxMsSante.Controls.Add(Me.Label8)
        Me.GroupBoxMsSante.Controls.Add(Me.Label4)
        Me.GroupBoxMsSante.Controls.Add(Me.text_bdDMP)
        Me.GroupBoxMsSante.Controls.Add(Me._Command_des_1)
        Me.GroupBoxMsSante.Controls.Add(Me.Label13)
        Me.GroupBoxMsSante.Controls.Add(Me.CheckActiverDMP)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox2)
        Me.GroupBoxMsSante.Controls.Add(Me.Label9)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox6)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox5)
        Me.GroupBoxMsSante.Controls.Add(Me.Label18)
        Me.GroupBoxMsSante.Controls.Add(Me.Label17)
        Me.GroupBoxMsSante.Controls.Add(Me.Label16)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox4)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox7)
        Me.GroupBoxMsSante.Controls.Add(Me.Label20)
        Me.GroupBoxMsSante.Controls.Add(Me.Label19)
        Me.GroupBoxMsSante.Controls.Add(Me.Label22)
        Me.GroupBoxMsSante.Location = New System.Drawing.Point(8, 8)
        Me.GroupBoxMsSante.Name = "GroupBoxMsSante"
        Me.GroupBoxMsSante.Size = New System.Drawing.Size(422, 406)
        Me.GroupBoxMsSante.Text = "GroupBoxMsSante"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(6, 20)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(320, 150)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Email})
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'btRecupMails
        '
        Me.btRecupMails.Location = New System.Drawing.Point(6, 174)
        Me.btRecupMails.Name = "btRecupMails"
        Me.btRecupMails.Size = New System.Drawing.Size(110, 25)
        Me.btRecupMails.Text = "btRecupMails"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(6, 203)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(170, 20)
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(6, 227)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(170, 17)
        Me.Label39.Text = "Label39"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(6, 248)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(170, 17)
        Me.Label40.Text = "Label40"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Controls.Add(Me.btRecupMails)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Location = New System.Drawing.Point(438, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(334, 275)
        Me.GroupBox2.Text = "GroupBox2"
        '
        'rbExterne
        '
        Me.rbExterne.Location = New System.Drawing.Point(6, 4)
        Me.rbExterne.Name = "rbExterne"
        Me.rbExterne.Size = New System.Drawing.Size(210, 20)
        Me.rbExterne.Text = "rbExterne"
        '
        'rbInterne
        '
        Me.rbInterne.Location = New System.Drawing.Point(6, 28)
        Me.rbInterne.Name = "rbInterne"
        Me.rbInterne.Size = New System.Drawing.Size(210, 20)
        Me.rbInterne.Text = "rbInterne"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(6, 82)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(170, 17)
        Me.Label23.Text = "Label23"
        '
        'tbAdresseRetourMsSante
        '
        Me.tbAdresseRetourMsSante.Location = New System.Drawing.Point(6, 103)
        Me.tbAdresseRetourMsSante.Name = "tbAdresseRetourMsSante"
        Me.tbAdresseRetourMsSante.Size = New System.Drawing.Size(170, 20)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(170, 17)
        Me.Label24.Text = "Label24"
        '
        'cbFreqMajAutoAnnuaire
        '
        Me.cbFreqMajAutoAnnuaire.Location = New System.Drawing.Point(6, 148)
        Me.cbFreqMajAutoAnnuaire.Name = "cbFreqMajAutoAnnuaire"
        Me.cbFreqMajAutoAnnuaire.Size = New System.Drawing.Size(170, 21)
        '
        'cbNumSerieVitale
        '
        Me.cbNumSerieVitale.Location = New System.Drawing.Point(6, 173)
        Me.cbNumSerieVitale.Name = "cbNumSerieVitale"
        Me.cbNumSerieVitale.Size = New System.Drawing.Size(230, 20)
        Me.cbNumSerieVitale.Text = "cbNumSerieVitale"
        '
        'cbNumSerieCPS
        '
        Me.cbNumSerieCPS.Location = New System.Drawing.Point(6, 197)
        Me.cbNumSerieCPS.Name = "cbNumSerieCPS"
        Me.cbNumSerieCPS.Size = New System.Drawing.Size(230, 20)
        Me.cbNumSerieCPS.Text = "cbNumSerieCPS"
        '
        'comboListeCPS
        '
        Me.comboListeCPS.Location = New System.Drawing.Point(6, 221)
        Me.comboListeCPS.Name = "comboListeCPS"
        Me.comboListeCPS.Size = New System.Drawing.Size(170, 21)
        '
        'comboListeVitale
        '
        Me.comboListeVitale.Location = New System.Drawing.Point(6, 246)
        Me.comboListeVitale.Name = "comboListeVitale"
        Me.comboListeVitale.Size = New System.Drawing.Size(170, 21)
        '
        'cbIntegrerVSM
        '
        Me.cbIntegrerVSM.Location = New System.Drawing.Point(6, 271)
        Me.cbIntegrerVSM.Name = "cbIntegrerVSM"
        Me.cbIntegrerVSM.Size = New System.Drawing.Size(230, 20)
        Me.cbIntegrerVSM.Text = "cbIntegrerVSM"
        '
        'LabelActiverINSI
        '
        Me.LabelActiverINSI.Location = New System.Drawing.Point(6, 295)
        Me.LabelActiverINSI.Name = "LabelActiverINSI"
        Me.LabelActiverINSI.Size = New System.Drawing.Size(170, 17)
        Me.LabelActiverINSI.Text = "LabelActiverINSI"
        '
        'CheckPSC
        '
        Me.CheckPSC.Location = New System.Drawing.Point(6, 316)
        Me.CheckPSC.Name = "CheckPSC"
        Me.CheckPSC.Size = New System.Drawing.Size(230, 20)
        Me.CheckPSC.Text = "CheckPSC"
        '
        'cbCourriersMssante
        '
        Me.cbCourriersMssante.Location = New System.Drawing.Point(6, 340)
        Me.cbCourriersMssante.Name = "cbCourriersMssante"
        Me.cbCourriersMssante.Size = New System.Drawing.Size(230, 20)
        Me.cbCourriersMssante.Text = "cbCourriersMssante"
        '
        'cbPrescMssante
        '
        Me.cbPrescMssante.Location = New System.Drawing.Point(6, 364)
        Me.cbPrescMssante.Name = "cbPrescMssante"
        Me.cbPrescMssante.Size = New System.Drawing.Size(230, 20)
        Me.cbPrescMssante.Text = "cbPrescMssante"
        '
        'cbResultatRecu
        '
        Me.cbResultatRecu.Location = New System.Drawing.Point(6, 388)
        Me.cbResultatRecu.Name = "cbResultatRecu"
        Me.cbResultatRecu.Size = New System.Drawing.Size(230, 20)
        Me.cbResultatRecu.Text = "cbResultatRecu"
        '
        'cbEnvoiAutoDMP
        '
        Me.cbEnvoiAutoDMP.Location = New System.Drawing.Point(244, 20)
        Me.cbEnvoiAutoDMP.Name = "cbEnvoiAutoDMP"
        Me.cbEnvoiAutoDMP.Size = New System.Drawing.Size(230, 20)
        Me.cbEnvoiAutoDMP.Text = "cbEnvoiAutoDMP"
        '
        'PictureBox9
        '
        Me.PictureBox9.Location = New System.Drawing.Point(244, 44)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(64, 48)
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(244, 96)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(170, 17)
        Me.Label26.Text = "Label26"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(244, 117)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(170, 17)
        Me.Label21.Text = "Label21"
        '
        'PictureBox8
        '
        Me.PictureBox8.Location = New System.Drawing.Point(244, 138)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(64, 48)
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(244, 190)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(170, 17)
        Me.Label25.Text = "Label25"
        '
        'cbConnectionSecreteParDefaut
        '
        Me.cbConnectionSecreteParDefaut.Location = New System.Drawing.Point(244, 211)
        Me.cbConnectionSecreteParDefaut.Name = "cbConnectionSecreteParDefaut"
        Me.cbConnectionSecreteParDefaut.Size = New System.Drawing.Size(230, 20)
        Me.cbConnectionSecreteParDefaut.Text = "cbConnectionSecreteParDefaut"
        '
        'tbEmetteurs
        '
        Me.tbEmetteurs.Location = New System.Drawing.Point(244, 235)
        Me.tbEmetteurs.Name = "tbEmetteurs"
        Me.tbEmetteurs.Size = New System.Drawing.Size(170, 20)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(244, 259)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(170, 17)
        Me.Label27.Text = "Label27"
        '
        'tbPass
        '
        Me.tbPass.Location = New System.Drawing.Point(244, 280)
        Me.tbPass.Name = "tbPass"
        Me.tbPass.Size = New System.Drawing.Size(170, 20)
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(244, 304)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(170, 17)
        Me.Label28.Text = "Label28"
        '
        'btAjoutMssante
        '
        Me.btAjoutMssante.Location = New System.Drawing.Point(244, 325)
        Me.btAjoutMssante.Name = "btAjoutMssante"
        Me.btAjoutMssante.Size = New System.Drawing.Size(110, 25)
        Me.btAjoutMssante.Text = "btAjoutMssante"
        '
        'tbMailMssante
        '
        Me.tbMailMssante.Location = New System.Drawing.Point(244, 354)
        Me.tbMailMssante.Name = "tbMailMssante"
        Me.tbMailMssante.Size = New System.Drawing.Size(170, 20)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(244, 378)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(170, 17)
        Me.Label29.Text = "Label29"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(6, 4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(210, 20)
        Me.RadioButton2.Text = "RadioButton2"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(6, 28)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(210, 20)
        Me.RadioButton1.Text = "RadioButton1"
        '
        'SSCheck10
        '
        Me.SSCheck10.Location = New System.Drawing.Point(482, 82)
        Me.SSCheck10.Name = "SSCheck10"
        Me.SSCheck10.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck10.Text = "SSCheck10"
        '
        'Button_msordo
        '
        Me.Button_msordo.Location = New System.Drawing.Point(482, 106)
        Me.Button_msordo.Name = "Button_msordo"
        Me.Button_msordo.Size = New System.Drawing.Size(110, 25)
        Me.Button_msordo.Text = "Button_msordo"
        '
        'CheckActiverINSI
        '
        Me.CheckActiverINSI.Location = New System.Drawing.Point(482, 135)
        Me.CheckActiverINSI.Name = "CheckActiverINSI"
        Me.CheckActiverINSI.Size = New System.Drawing.Size(230, 20)
        Me.CheckActiverINSI.Text = "CheckActiverINSI"
        '
        'CheckBox_MAIL
        '
        Me.CheckBox_MAIL.Location = New System.Drawing.Point(482, 159)
        Me.CheckBox_MAIL.Name = "CheckBox_MAIL"
        Me.CheckBox_MAIL.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox_MAIL.Text = "CheckBox_MAIL"
        '
        'CheckBox_msordo
        '
        Me.CheckBox_msordo.Location = New System.Drawing.Point(482, 183)
        Me.CheckBox_msordo.Name = "CheckBox_msordo"
        Me.CheckBox_msordo.Size = New System.Drawing.Size(230, 20)
        Me.CheckBox_msordo.Text = "CheckBox_msordo"
        '
        'CheckCIBA
        '
        Me.CheckCIBA.Location = New System.Drawing.Point(482, 207)
        Me.CheckCIBA.Name = "CheckCIBA"
        Me.CheckCIBA.Size = New System.Drawing.Size(230, 20)
        Me.CheckCIBA.Text = "CheckCIBA"
        '
        'CheckColorAgenda
        '
        Me.CheckColorAgenda.Location = New System.Drawing.Point(482, 231)
        Me.CheckColorAgenda.Name = "CheckColorAgenda"
        Me.CheckColorAgenda.Size = New System.Drawing.Size(230, 20)
        Me.CheckColorAgenda.Text = "CheckColorAgenda"
        '
        'CheckMC
        '
        Me.CheckMC.Location = New System.Drawing.Point(482, 255)
        Me.CheckMC.Name = "CheckMC"
        Me.CheckMC.Size = New System.Drawing.Size(230, 20)
        Me.CheckMC.Text = "CheckMC"
        '
        'CheckSiRDV
        '
        Me.CheckSiRDV.Location = New System.Drawing.Point(482, 279)
        Me.CheckSiRDV.Name = "CheckSiRDV"
        Me.CheckSiRDV.Size = New System.Drawing.Size(230, 20)
        Me.CheckSiRDV.Text = "CheckSiRDV"
        '
        'Checka
        '
        Me.Checka.Location = New System.Drawing.Point(482, 303)
        Me.Checka.Name = "Checka"
        Me.Checka.Size = New System.Drawing.Size(230, 20)
        Me.Checka.Text = "Checka"
        '
        'Checkcps
        '
        Me.Checkcps.Location = New System.Drawing.Point(482, 327)
        Me.Checkcps.Name = "Checkcps"
        Me.Checkcps.Size = New System.Drawing.Size(230, 20)
        Me.Checkcps.Text = "Checkcps"
        '
        'Checkp
        '
        Me.Checkp.Location = New System.Drawing.Point(482, 351)
        Me.Checkp.Name = "Checkp"
        Me.Checkp.Size = New System.Drawing.Size(230, 20)
        Me.Checkp.Text = "Checkp"
        '
        'ComboLecteur
        '
        Me.ComboLecteur.Location = New System.Drawing.Point(482, 375)
        Me.ComboLecteur.Name = "ComboLecteur"
        Me.ComboLecteur.Size = New System.Drawing.Size(170, 21)
        '
        'Frame_lienag
        '
        Me.Frame_lienag.Controls.Add(Me._rg_1)
        Me.Frame_lienag.Controls.Add(Me.Label23)
        Me.Frame_lienag.Controls.Add(Me.tbAdresseRetourMsSante)
        Me.Frame_lienag.Controls.Add(Me.Label24)
        Me.Frame_lienag.Controls.Add(Me.cbFreqMajAutoAnnuaire)
        Me.Frame_lienag.Controls.Add(Me.cbNumSerieVitale)
        Me.Frame_lienag.Controls.Add(Me.cbNumSerieCPS)
        Me.Frame_lienag.Controls.Add(Me.comboListeCPS)
        Me.Frame_lienag.Controls.Add(Me.comboListeVitale)
        Me.Frame_lienag.Controls.Add(Me.cbIntegrerVSM)
        Me.Frame_lienag.Controls.Add(Me.LabelActiverINSI)
        Me.Frame_lienag.Controls.Add(Me.CheckPSC)
        Me.Frame_lienag.Controls.Add(Me.cbCourriersMssante)
        Me.Frame_lienag.Controls.Add(Me.cbPrescMssante)
        Me.Frame_lienag.Controls.Add(Me.cbResultatRecu)
        Me.Frame_lienag.Controls.Add(Me.cbEnvoiAutoDMP)
        Me.Frame_lienag.Controls.Add(Me.PictureBox9)
        Me.Frame_lienag.Controls.Add(Me.Label26)
        Me.Frame_lienag.Controls.Add(Me.Label21)
        Me.Frame_lienag.Controls.Add(Me.PictureBox8)
        Me.Frame_lienag.Controls.Add(Me.Label25)
        Me.Frame_lienag.Controls.Add(Me.cbConnectionSecreteParDefaut)
        Me.Frame_lienag.Controls.Add(Me.tbEmetteurs)
        Me.Frame_lienag.Controls.Add(Me.Label27)
        Me.Frame_lienag.Controls.Add(Me.tbPass)
        Me.Frame_lienag.Controls.Add(Me.Label28)
        Me.Frame_lienag.Controls.Add(Me.btAjoutMssante)
        Me.Frame_lienag.Controls.Add(Me.tbMailMssante)
        Me.Frame_lienag.Controls.Add(Me.Label29)
        Me.Frame_lienag.Controls.Add(Me._rg_2)
        Me.Frame_lienag.Controls.Add(Me.SSCheck10)
        Me.Frame_lienag.Controls.Add(Me.Button_msordo)
        Me.Frame_lienag.Controls.Add(Me.CheckActiverINSI)
        Me.Frame_lienag.Controls.Add(Me.CheckBox_MAIL)
        Me.Frame_lienag.Controls.Add(Me.CheckBox_msordo)
        Me.Frame_lienag.Controls.Add(Me.CheckCIBA)
        Me.Frame_lienag.Controls.Add(Me.CheckColorAgenda)
        Me.Frame_lienag.Controls.Add(Me.CheckMC)
        Me.Frame_lienag.Controls.Add(Me.CheckSiRDV)
        Me.Frame_lienag.Controls.Add(Me.Checka)
        Me.Frame_lienag.Controls.Add(Me.Checkcps)
        Me.Frame_lienag.Controls.Add(Me.Checkp)
        Me.Frame_lienag.Controls.Add(Me.ComboLecteur)
        Me.Frame_lienag.Location = New System.Drawing.Point(780, 8)
        Me.Frame_lienag.Name = "Frame_lienag"
        Me.Frame_lienag.Size = New System.Drawing.Size(720, 418)
        Me.Frame_lienag.Text = "Frame_lienag"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(780, 430)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 17)
        Me.Label1.Text = "Label1"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(780, 451)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 17)
        Me.Label10.Text = "Label10"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(1508, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.Text = "Label11"
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(1508, 29)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(170, 17)
        Me.Label46.Text = "Label46"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(1508, 50)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(170, 20)
        '
        'RadioButton_msordo1
        '
        Me.RadioButton_msordo1.Location = New System.Drawing.Point(6, 4)
        Me.RadioButton_msordo1.Name = "RadioButton_msordo1"
        Me.RadioButton_msordo1.Size = New System.Drawing.Size(210, 20)
        Me.RadioButton_msordo1.Text = "RadioButton_msordo1"
        '
        'RadioButton_msordo2
        '
        Me.RadioButton_msordo2.Location = New System.Drawing.Point(6, 28)
        Me.RadioButton_msordo2.Name = "RadioButton_msordo2"
        Me.RadioButton_msordo2.Size = New System.Drawing.Size(210, 20)
        Me.RadioButton_msordo2.Text = "RadioButton_msordo2"
        '
        'RadioButton_msordo3
        '
        Me.RadioButton_msordo3.Location = New System.Drawing.Point(6, 52)
        Me.RadioButton_msordo3.Name = "RadioButton_msordo3"
        Me.RadioButton_msordo3.Size = New System.Drawing.Size(210, 20)
        Me.RadioButton_msordo3.Text = "RadioButton_msordo3"
        '
        'SSCheck3
        '
        Me.SSCheck3.Location = New System.Drawing.Point(1508, 160)
        Me.SSCheck3.Name = "SSCheck3"
        Me.SSCheck3.Size = New System.Drawing.Size(230, 20)
        Me.SSCheck3.Text = "SSCheck3"
        '
        'SSPanel1
        '
        Me.SSPanel1.Location = New System.Drawing.Point(1508, 184)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(170, 17)
        Me.SSPanel1.Text = "SSPanel1"
        '
        'SSPanel2
        '
        Me.SSPanel2.Location = New System.Drawing.Point(1508, 205)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(170, 17)
        Me.SSPanel2.Text = "SSPanel2"
        '
        'Text30
        '
        Me.Text30.Location = New System.Drawing.Point(1508, 226)
        Me.Text30.Name = "Text30"
        Me.Text30.Size = New System.Drawing.Size(170, 20)
        '
        'Text31
        '
        Me.Text31.Location = New System.Drawing.Point(1508, 250)
        Me.Text31.Name = "Text31"
        Me.Text31.Size = New System.Drawing.Size(170, 20)
        '
        'TextBox_Adresse
        '
        Me.TextBox_Adresse.Location = New System.Drawing.Point(1508, 274)
        Me.TextBox_Adresse.Name = "TextBox_Adresse"
        Me.TextBox_Adresse.Size = New System.Drawing.Size(170, 20)
        '
        'TextBox_Port
        '
        Me.TextBox_Port.Location = New System.Drawing.Point(1508, 298)
        Me.TextBox_Port.Name = "TextBox_Port"
        Me.TextBox_Port.Size = New System.Drawing.Size(170, 20)
        '
        'TextBox_SMTP
        '
        Me.TextBox_SMTP.Location = New System.Drawing.Point(1508, 322)
        Me.TextBox_SMTP.Name = "TextBox_SMTP"
        Me.TextBox_SMTP.Size = New System.Drawing.Size(170, 20)
        '
        'TextBox_exemsordo
        '
        Me.TextBox_exemsordo.Location = New System.Drawing.Point(1508, 346)
        Me.TextBox_exemsordo.Name = "TextBox_exemsordo"
        Me.TextBox_exemsordo.Size = New System.Drawing.Size(170, 20)
        '
        'TextBox_msordo
        '
        Me.TextBox_msordo.Location = New System.Drawing.Point(1508, 370)
        Me.TextBox_msordo.Name = "TextBox_msordo"
        Me.TextBox_msordo.Size = New System.Drawing.Size(170, 20)
        '
        'cbEnvoiDMPSansAut
        '
        Me.cbEnvoiDMPSansAut.Location = New System.Drawing.Point(1508, 394)
        Me.cbEnvoiDMPSansAut.Name = "cbEnvoiDMPSansAut"
        Me.cbEnvoiDMPSansAut.Size = New System.Drawing.Size(230, 20)
        Me.cbEnvoiDMPSansAut.Text = "cbEnvoiDMPSansAut"
        '
        'cbRecupDocsDMP
        '
        Me.cbRecupDocsDMP.Location = New System.Drawing.Point(1508, 418)
        Me.cbRecupDocsDMP.Name = "cbRecupDocsDMP"
        Me.cbRecupDocsDMP.Size = New System.Drawing.Size(230, 20)
        Me.cbRecupDocsDMP.Text = "cbRecupDocsDMP"
        '
        'cbSSL
        '
        Me.cbSSL.Location = New System.Drawing.Point(1508, 442)
        Me.cbSSL.Name = "cbSSL"
        Me.cbSSL.Size = New System.Drawing.Size(230, 20)
        Me.cbSSL.Text = "cbSSL"
        '
        'combo20
        '
        Me.combo20.Location = New System.Drawing.Point(1746, 8)
        Me.combo20.Name = "combo20"
        Me.combo20.Size = New System.Drawing.Size(170, 21)
        '
        'rbAPCVQualifie
        '
        Me.rbAPCVQualifie.Location = New System.Drawing.Point(6, 4)
        Me.rbAPCVQualifie.Name = "rbAPCVQualifie"
        Me.rbAPCVQualifie.Size = New System.Drawing.Size(210, 20)
        Me.rbAPCVQualifie.Text = "rbAPCVQualifie"
        '
        'rbAPCVRecupere
        '
        Me.rbAPCVRecupere.Location = New System.Drawing.Point(6, 28)
        Me.rbAPCVRecupere.Name = "rbAPCVRecupere"
        Me.rbAPCVRecupere.Size = New System.Drawing.Size(210, 20)
        Me.rbAPCVRecupere.Text = "rbAPCVRecupere"
        '
        'tbDelaiDMP
        '
        Me.tbDelaiDMP.Location = New System.Drawing.Point(1746, 95)
        Me.tbDelaiDMP.Name = "tbDelaiDMP"
        Me.tbDelaiDMP.Size = New System.Drawing.Size(170, 20)
        '
        'tbMdpSMTP
        '
        Me.tbMdpSMTP.Location = New System.Drawing.Point(1746, 119)
        Me.tbMdpSMTP.Name = "tbMdpSMTP"
        Me.tbMdpSMTP.Size = New System.Drawing.Size(170, 20)
        '
        'text_instanceDMP
        '
        Me.text_instanceDMP.Location = New System.Drawing.Point(1746, 143)
        Me.text_instanceDMP.Name = "text_instanceDMP"
        Me.text_instanceDMP.Size = New System.Drawing.Size(170, 20)
        '
        'text_posteDMP
        '
        Me.text_posteDMP.Location = New System.Drawing.Point(1746, 167)
        Me.text_posteDMP.Name = "text_posteDMP"
        Me.text_posteDMP.Size = New System.Drawing.Size(170, 20)
        '
        'Button_exemsordo
        '
        Me.Button_exemsordo.Location = New System.Drawing.Point(1746, 191)
        Me.Button_exemsordo.Name = "Button_exemsordo"
        Me.Button_exemsordo.Size = New System.Drawing.Size(110, 25)
        Me.Button_exemsordo.Text = "Button_exemsordo"
        '
        'TabINSI
        '
        Me.TabINSI.Controls.Add(Me.GroupBoxMsSante)
        Me.TabINSI.Controls.Add(Me.GroupBox2)
        Me.TabINSI.Controls.Add(Me.Frame_lienag)
        Me.TabINSI.Controls.Add(Me.Label1)
        Me.TabINSI.Controls.Add(Me.Label10)
        Me.TabINSI.Controls.Add(Me.Label11)
        Me.TabINSI.Controls.Add(Me.Label46)
        Me.TabINSI.Controls.Add(Me.MaskedTextBox1)
        Me.TabINSI.Controls.Add(Me._rg_3)
        Me.TabINSI.Controls.Add(Me.SSCheck3)
        Me.TabINSI.Controls.Add(Me.SSPanel1)
        Me.TabINSI.Controls.Add(Me.SSPanel2)
        Me.TabINSI.Controls.Add(Me.Text30)
        Me.TabINSI.Controls.Add(Me.Text31)
        Me.TabINSI.Controls.Add(Me.TextBox_Adresse)
        Me.TabINSI.Controls.Add(Me.TextBox_Port)
        Me.TabINSI.Controls.Add(Me.TextBox_SMTP)
        Me.TabINSI.Controls.Add(Me.TextBox_exemsordo)
        Me.TabINSI.Controls.Add(Me.TextBox_msordo)
        Me.TabINSI.Controls.Add(Me.cbEnvoiDMPSansAut)
        Me.TabINSI.Controls.Add(Me.cbRecupDocsDMP)
        Me.TabINSI.Controls.Add(Me.cbSSL)
        Me.TabINSI.Controls.Add(Me.combo20)
        Me.TabINSI.Controls.Add(Me._rg_4)
        Me.TabINSI.Controls.Add(Me.tbDelaiDMP)
        Me.TabINSI.Controls.Add(Me.tbMdpSMTP)
        Me.TabINSI.Controls.Add(Me.text_instanceDMP)
        Me.TabINSI.Controls.Add(Me.text_posteDMP)
        Me.TabINSI.Controls.Add(Me.Button_exemsordo)
        Me.TabINSI.Name = "TabINSI"
        Me.TabINSI.Size = New System.Drawing.Size(1978, 480)
        Me.TabINSI.Text = "TabINSI"
        '
        'TabPageMail
        '
        Me.TabPageMail.Name = "TabPageMail"
        Me.TabPageMail.Size = New System.Drawing.Size(8, 8)
        Me.TabPageMail.Text = "TabPageMail"
        '
        'TabRofim
        '
        Me.TabRofim.Name = "TabRofim"
        Me.TabRofim.Size = New System.Drawing.Size(8, 8)
        Me.TabRofim.Text = "TabRofim"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.TabINSI)
        Me.SSTab1.Controls.Add(Me.TabPageMail)
        Me.SSTab1.Controls.Add(Me.TabRofim)
        Me.SSTab1.Location = New System.Drawing.Point(8, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Size = New System.Drawing.Size(1986, 506)
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(2002, 8)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(110, 25)
        Me.btOK.Text = "btOK"
        '
        'Checklecteur
        '
        Me.Checklecteur.Location = New System.Drawing.Point(2002, 37)
        Me.Checklecteur.Name = "Checklecteur"
        Me.Checklecteur.Size = New System.Drawing.Size(230, 20)
        Me.Checklecteur.Text = "Checklecteur"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(2002, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(170, 17)
        Me.Label14.Text = "Label14"
        '
        'Button_choix_types
        '
        Me.Button_choix_types.Location = New System.Drawing.Point(2002, 82)
        Me.Button_choix_types.Name = "Button_choix_types"
        Me.Button_choix_types.Size = New System.Drawing.Size(110, 25)
        Me.Button_choix_types.Text = "Button_choix_types"
        '
        'cbAutoDetectLecteurs
        '
        Me.cbAutoDetectLecteurs.Location = New System.Drawing.Point(2002, 111)
        Me.cbAutoDetectLecteurs.Name = "cbAutoDetectLecteurs"
        Me.cbAutoDetectLecteurs.Size = New System.Drawing.Size(230, 20)
        Me.cbAutoDetectLecteurs.Text = "cbAutoDetectLecteurs"
        '
        '_rg_1
        '
        Me._rg_1.Controls.Add(Me.rbExterne)
        Me._rg_1.Controls.Add(Me.rbInterne)
        Me._rg_1.Location = New System.Drawing.Point(6, 20)
        Me._rg_1.Name = "_rg_1"
        Me._rg_1.Size = New System.Drawing.Size(224, 58)
        '
        '_rg_2
        '
        Me._rg_2.Controls.Add(Me.RadioButton2)
        Me._rg_2.Controls.Add(Me.RadioButton1)
        Me._rg_2.Location = New System.Drawing.Point(482, 20)
        Me._rg_2.Name = "_rg_2"
        Me._rg_2.Size = New System.Drawing.Size(224, 58)
        '
        '_rg_3
        '
        Me._rg_3.Controls.Add(Me.RadioButton_msordo1)
        Me._rg_3.Controls.Add(Me.RadioButton_msordo2)
        Me._rg_3.Controls.Add(Me.RadioButton_msordo3)
        Me._rg_3.Location = New System.Drawing.Point(1508, 74)
        Me._rg_3.Name = "_rg_3"
        Me._rg_3.Size = New System.Drawing.Size(224, 82)
        '
        '_rg_4
        '
        Me._rg_4.Controls.Add(Me.rbAPCVQualifie)
        Me._rg_4.Controls.Add(Me.rbAPCVRecupere)
        Me._rg_4.Location = New System.Drawing.Point(1746, 33)
        Me._rg_4.Name = "_rg_4"
        Me._rg_4.Size = New System.Drawing.Size(224, 58)
        '
        'formparamLien
        '
        ' Wider than a screen: the window keeps a screen's width and scrolls to the rest.
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1260, 526)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.Checklecteur)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button_choix_types)
        Me.Controls.Add(Me.cbAutoDetectLecteurs)
        Me.Name = "formparamLien"
        ' Automatic update of the directory: every 0 (never), 7, 30, 183 or 365 days (getNbJoursMaj).
        Me.cbFreqMajAutoAnnuaire.Items.AddRange(New Object() {"Jamais", "Toutes les semaines", "Tous les mois", "Tous les 6 mois", "Tous les ans"})
        Me.SSTab1.ResumeLayout(False)
        Me.TabRofim.ResumeLayout(False)
        Me.TabPageMail.ResumeLayout(False)
        Me.TabINSI.ResumeLayout(False)
        Me.Frame_lienag.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxMsSante.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
