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

    Friend WithEvents TabReseau As System.Windows.Forms.TabPage
    Friend WithEvents grpLecteurs As System.Windows.Forms.GroupBox
    Friend WithEvents grpDMP As System.Windows.Forms.GroupBox
    Friend WithEvents grpINSi As System.Windows.Forms.GroupBox
    Friend WithEvents grpReseau As System.Windows.Forms.GroupBox
    Friend WithEvents grpMail As System.Windows.Forms.GroupBox
    Friend WithEvents grpMsOrdo As System.Windows.Forms.GroupBox
    Friend WithEvents lblLecteurReseau As System.Windows.Forms.Label
    Friend WithEvents lblChemin As System.Windows.Forms.Label
    Friend WithEvents lblUtilisateur As System.Windows.Forms.Label
    Friend WithEvents lblMotDePasse As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.TabINSI = New System.Windows.Forms.TabPage()
        Me.TabPageMail = New System.Windows.Forms.TabPage()
        Me.TabReseau = New System.Windows.Forms.TabPage()
        Me.TabRofim = New System.Windows.Forms.TabPage()
        Me.btOK = New System.Windows.Forms.Button()
        Me.grpLecteurs = New System.Windows.Forms.GroupBox()
        Me.Checklecteur = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboLecteur = New System.Windows.Forms.ComboBox()
        Me.Checkcps = New System.Windows.Forms.CheckBox()
        Me.CheckMC = New System.Windows.Forms.CheckBox()
        Me.Checka = New System.Windows.Forms.CheckBox()
        Me.Checkp = New System.Windows.Forms.CheckBox()
        Me.cbAutoDetectLecteurs = New System.Windows.Forms.CheckBox()
        Me.SSPanel2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.comboListeCPS = New System.Windows.Forms.ComboBox()
        Me.cbNumSerieCPS = New System.Windows.Forms.CheckBox()
        Me.SSPanel1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.comboListeVitale = New System.Windows.Forms.ComboBox()
        Me.cbNumSerieVitale = New System.Windows.Forms.CheckBox()
        Me.CheckPSC = New System.Windows.Forms.CheckBox()
        Me.CheckCIBA = New System.Windows.Forms.CheckBox()
        Me.grpDMP = New System.Windows.Forms.GroupBox()
        Me.CheckActiverDMP = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.text_bdDMP = New System.Windows.Forms.TextBox()
        Me._Command_des_1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.text_instanceDMP = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.text_posteDMP = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me._rg_1 = New System.Windows.Forms.Panel()
        Me.rbInterne = New System.Windows.Forms.RadioButton()
        Me.rbExterne = New System.Windows.Forms.RadioButton()
        Me.cbEnvoiAutoDMP = New System.Windows.Forms.CheckBox()
        Me.cbEnvoiDMPSansAut = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tbDelaiDMP = New System.Windows.Forms.TextBox()
        Me.cbConnectionSecreteParDefaut = New System.Windows.Forms.CheckBox()
        Me.cbIntegrerVSM = New System.Windows.Forms.CheckBox()
        Me.cbRecupDocsDMP = New System.Windows.Forms.CheckBox()
        Me.Button_choix_types = New System.Windows.Forms.Button()
        Me.grpINSi = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CheckActiverINSI = New System.Windows.Forms.CheckBox()
        Me.LabelActiverINSI = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me._rg_4 = New System.Windows.Forms.Panel()
        Me.rbAPCVQualifie = New System.Windows.Forms.RadioButton()
        Me.rbAPCVRecupere = New System.Windows.Forms.RadioButton()
        Me.grpMail = New System.Windows.Forms.GroupBox()
        Me.CheckBox_MAIL = New System.Windows.Forms.CheckBox()
        Me._rg_2 = New System.Windows.Forms.Panel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox_SMTP = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_Port = New System.Windows.Forms.TextBox()
        Me.cbSSL = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_Adresse = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbMdpSMTP = New System.Windows.Forms.TextBox()
        Me.grpMsOrdo = New System.Windows.Forms.GroupBox()
        Me.CheckBox_msordo = New System.Windows.Forms.CheckBox()
        Me._rg_3 = New System.Windows.Forms.Panel()
        Me.RadioButton_msordo1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_msordo2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton_msordo3 = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox_msordo = New System.Windows.Forms.TextBox()
        Me.Button_msordo = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox_exemsordo = New System.Windows.Forms.TextBox()
        Me.Button_exemsordo = New System.Windows.Forms.Button()
        Me.GroupBoxMsSante = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbMailMssante = New System.Windows.Forms.TextBox()
        Me.btAjoutMssante = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tbPass = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.btRecupMails = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbAdresseRetourMsSante = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cbFreqMajAutoAnnuaire = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbEmetteurs = New System.Windows.Forms.TextBox()
        Me.cbResultatRecu = New System.Windows.Forms.CheckBox()
        Me.cbPrescMssante = New System.Windows.Forms.CheckBox()
        Me.cbCourriersMssante = New System.Windows.Forms.CheckBox()
        Me.grpReseau = New System.Windows.Forms.GroupBox()
        Me.lblLecteurReseau = New System.Windows.Forms.Label()
        Me.combo20 = New System.Windows.Forms.ComboBox()
        Me.lblChemin = New System.Windows.Forms.Label()
        Me.Text30 = New System.Windows.Forms.TextBox()
        Me.lblUtilisateur = New System.Windows.Forms.Label()
        Me.Text31 = New System.Windows.Forms.TextBox()
        Me.lblMotDePasse = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.SSCheck3 = New System.Windows.Forms.CheckBox()
        Me.Frame_lienag = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.SSCheck10 = New System.Windows.Forms.CheckBox()
        Me.CheckSiRDV = New System.Windows.Forms.CheckBox()
        Me.CheckColorAgenda = New System.Windows.Forms.CheckBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.TableAdapterManager1 = New IxraNix.ixranixcDataSetTableAdapters.TableAdapterManager()
        Me.Email = New System.Windows.Forms.ColumnHeader()
        Me.SSTab1.SuspendLayout()
        Me.TabINSI.SuspendLayout()
        Me.TabPageMail.SuspendLayout()
        Me.TabReseau.SuspendLayout()
        Me.TabRofim.SuspendLayout()
        Me.grpLecteurs.SuspendLayout()
        Me.grpDMP.SuspendLayout()
        Me._rg_1.SuspendLayout()
        Me.grpINSi.SuspendLayout()
        Me._rg_4.SuspendLayout()
        Me.grpMail.SuspendLayout()
        Me._rg_2.SuspendLayout()
        Me.grpMsOrdo.SuspendLayout()
        Me._rg_3.SuspendLayout()
        Me.GroupBoxMsSante.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpReseau.SuspendLayout()
        Me.Frame_lienag.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Location = New System.Drawing.Point(8, 8)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.Size = New System.Drawing.Size(880, 530)
        Me.SSTab1.Controls.Add(Me.TabINSI)
        Me.SSTab1.Controls.Add(Me.TabPageMail)
        Me.SSTab1.Controls.Add(Me.TabReseau)
        Me.SSTab1.Controls.Add(Me.TabRofim)
        '
        'TabINSI
        '
        Me.TabINSI.Name = "TabINSI"
        Me.TabINSI.Size = New System.Drawing.Size(872, 504)
        Me.TabINSI.Text = "Cartes, DMP et INSi"
        Me.TabINSI.Controls.Add(Me.grpLecteurs)
        Me.TabINSI.Controls.Add(Me.grpDMP)
        Me.TabINSI.Controls.Add(Me.grpINSi)
        '
        'TabPageMail
        '
        Me.TabPageMail.Name = "TabPageMail"
        Me.TabPageMail.Size = New System.Drawing.Size(872, 504)
        Me.TabPageMail.Text = "Mail et MSSanté"
        Me.TabPageMail.Controls.Add(Me.grpMail)
        Me.TabPageMail.Controls.Add(Me.grpMsOrdo)
        Me.TabPageMail.Controls.Add(Me.GroupBoxMsSante)
        '
        'TabReseau
        '
        Me.TabReseau.Name = "TabReseau"
        Me.TabReseau.Size = New System.Drawing.Size(872, 504)
        Me.TabReseau.Text = "Réseau et agenda"
        Me.TabReseau.Controls.Add(Me.grpReseau)
        Me.TabReseau.Controls.Add(Me.Frame_lienag)
        '
        'TabRofim
        '
        Me.TabRofim.Name = "TabRofim"
        Me.TabRofim.Size = New System.Drawing.Size(872, 504)
        Me.TabRofim.Text = "ROFIM"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(790, 544)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(98, 26)
        Me.btOK.Text = "Fermer"
        '
        'grpLecteurs
        '
        Me.grpLecteurs.Location = New System.Drawing.Point(8, 8)
        Me.grpLecteurs.Name = "grpLecteurs"
        Me.grpLecteurs.Size = New System.Drawing.Size(420, 484)
        Me.grpLecteurs.Text = "Lecteurs de cartes"
        Me.grpLecteurs.Controls.Add(Me.Checklecteur)
        Me.grpLecteurs.Controls.Add(Me.Label1)
        Me.grpLecteurs.Controls.Add(Me.ComboLecteur)
        Me.grpLecteurs.Controls.Add(Me.Checkcps)
        Me.grpLecteurs.Controls.Add(Me.CheckMC)
        Me.grpLecteurs.Controls.Add(Me.Checka)
        Me.grpLecteurs.Controls.Add(Me.Checkp)
        Me.grpLecteurs.Controls.Add(Me.cbAutoDetectLecteurs)
        Me.grpLecteurs.Controls.Add(Me.SSPanel2)
        Me.grpLecteurs.Controls.Add(Me.Label11)
        Me.grpLecteurs.Controls.Add(Me.comboListeCPS)
        Me.grpLecteurs.Controls.Add(Me.cbNumSerieCPS)
        Me.grpLecteurs.Controls.Add(Me.SSPanel1)
        Me.grpLecteurs.Controls.Add(Me.Label10)
        Me.grpLecteurs.Controls.Add(Me.comboListeVitale)
        Me.grpLecteurs.Controls.Add(Me.cbNumSerieVitale)
        Me.grpLecteurs.Controls.Add(Me.CheckPSC)
        Me.grpLecteurs.Controls.Add(Me.CheckCIBA)
        '
        'Checklecteur
        '
        Me.Checklecteur.Location = New System.Drawing.Point(10, 20)
        Me.Checklecteur.Name = "Checklecteur"
        Me.Checklecteur.Size = New System.Drawing.Size(400, 20)
        Me.Checklecteur.Text = "Lecteur de cartes installé"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 17)
        Me.Label1.Text = "Type de lecteur :"
        '
        'ComboLecteur
        '
        Me.ComboLecteur.Location = New System.Drawing.Point(135, 45)
        Me.ComboLecteur.Name = "ComboLecteur"
        Me.ComboLecteur.Size = New System.Drawing.Size(270, 21)
        Me.ComboLecteur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLecteur.Items.AddRange(New Object() {"Lecteur PC/SC", "Lecteur GALSS (Sesam-Vitale)"})
        '
        'Checkcps
        '
        Me.Checkcps.Location = New System.Drawing.Point(10, 74)
        Me.Checkcps.Name = "Checkcps"
        Me.Checkcps.Size = New System.Drawing.Size(400, 20)
        Me.Checkcps.Text = "Lire la carte CPS au démarrage"
        '
        'CheckMC
        '
        Me.CheckMC.Location = New System.Drawing.Point(10, 96)
        Me.CheckMC.Name = "CheckMC"
        Me.CheckMC.Size = New System.Drawing.Size(400, 20)
        Me.CheckMC.Text = "Lire la carte Vitale en mode caché"
        '
        'Checka
        '
        Me.Checka.Location = New System.Drawing.Point(10, 118)
        Me.Checka.Name = "Checka"
        Me.Checka.Size = New System.Drawing.Size(400, 20)
        Me.Checka.Text = "Mettre à jour l'adresse depuis la carte Vitale"
        '
        'Checkp
        '
        Me.Checkp.Location = New System.Drawing.Point(10, 140)
        Me.Checkp.Name = "Checkp"
        Me.Checkp.Size = New System.Drawing.Size(400, 20)
        Me.Checkp.Text = "Mettre à jour le prénom depuis la carte Vitale"
        '
        'cbAutoDetectLecteurs
        '
        Me.cbAutoDetectLecteurs.Location = New System.Drawing.Point(10, 162)
        Me.cbAutoDetectLecteurs.Name = "cbAutoDetectLecteurs"
        Me.cbAutoDetectLecteurs.Size = New System.Drawing.Size(400, 20)
        Me.cbAutoDetectLecteurs.Text = "Détecter les lecteurs automatiquement"
        '
        'SSPanel2
        '
        Me.SSPanel2.Location = New System.Drawing.Point(10, 190)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(400, 17)
        Me.SSPanel2.Text = "Carte CPS"
        Me.SSPanel2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 213)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 17)
        Me.Label11.Text = "Lecteur :"
        '
        'comboListeCPS
        '
        Me.comboListeCPS.Location = New System.Drawing.Point(135, 210)
        Me.comboListeCPS.Name = "comboListeCPS"
        Me.comboListeCPS.Size = New System.Drawing.Size(270, 21)
        '
        'cbNumSerieCPS
        '
        Me.cbNumSerieCPS.Location = New System.Drawing.Point(135, 235)
        Me.cbNumSerieCPS.Name = "cbNumSerieCPS"
        Me.cbNumSerieCPS.Size = New System.Drawing.Size(270, 20)
        Me.cbNumSerieCPS.Text = "Par son numéro de série"
        '
        'SSPanel1
        '
        Me.SSPanel1.Location = New System.Drawing.Point(10, 263)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(400, 17)
        Me.SSPanel1.Text = "Carte Vitale"
        Me.SSPanel1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 286)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 17)
        Me.Label10.Text = "Lecteur :"
        '
        'comboListeVitale
        '
        Me.comboListeVitale.Location = New System.Drawing.Point(135, 283)
        Me.comboListeVitale.Name = "comboListeVitale"
        Me.comboListeVitale.Size = New System.Drawing.Size(270, 21)
        '
        'cbNumSerieVitale
        '
        Me.cbNumSerieVitale.Location = New System.Drawing.Point(135, 308)
        Me.cbNumSerieVitale.Name = "cbNumSerieVitale"
        Me.cbNumSerieVitale.Size = New System.Drawing.Size(270, 20)
        Me.cbNumSerieVitale.Text = "Par son numéro de série"
        '
        'CheckPSC
        '
        Me.CheckPSC.Location = New System.Drawing.Point(10, 340)
        Me.CheckPSC.Name = "CheckPSC"
        Me.CheckPSC.Size = New System.Drawing.Size(400, 20)
        Me.CheckPSC.Text = "Connexion par Pro Santé Connect"
        '
        'CheckCIBA
        '
        Me.CheckCIBA.Location = New System.Drawing.Point(10, 362)
        Me.CheckCIBA.Name = "CheckCIBA"
        Me.CheckCIBA.Size = New System.Drawing.Size(400, 20)
        Me.CheckCIBA.Text = "Pro Santé Connect sur mobile (CIBA)"
        '
        'grpDMP
        '
        Me.grpDMP.Location = New System.Drawing.Point(436, 8)
        Me.grpDMP.Name = "grpDMP"
        Me.grpDMP.Size = New System.Drawing.Size(428, 352)
        Me.grpDMP.Text = "DMP"
        Me.grpDMP.Controls.Add(Me.CheckActiverDMP)
        Me.grpDMP.Controls.Add(Me.Label14)
        Me.grpDMP.Controls.Add(Me.Label13)
        Me.grpDMP.Controls.Add(Me.text_bdDMP)
        Me.grpDMP.Controls.Add(Me._Command_des_1)
        Me.grpDMP.Controls.Add(Me.Label8)
        Me.grpDMP.Controls.Add(Me.text_instanceDMP)
        Me.grpDMP.Controls.Add(Me.Label4)
        Me.grpDMP.Controls.Add(Me.text_posteDMP)
        Me.grpDMP.Controls.Add(Me.PictureBox2)
        Me.grpDMP.Controls.Add(Me._rg_1)
        Me.grpDMP.Controls.Add(Me.cbEnvoiAutoDMP)
        Me.grpDMP.Controls.Add(Me.cbEnvoiDMPSansAut)
        Me.grpDMP.Controls.Add(Me.Label9)
        Me.grpDMP.Controls.Add(Me.tbDelaiDMP)
        Me.grpDMP.Controls.Add(Me.cbConnectionSecreteParDefaut)
        Me.grpDMP.Controls.Add(Me.cbIntegrerVSM)
        Me.grpDMP.Controls.Add(Me.cbRecupDocsDMP)
        Me.grpDMP.Controls.Add(Me.Button_choix_types)
        '
        'CheckActiverDMP
        '
        Me.CheckActiverDMP.Location = New System.Drawing.Point(10, 20)
        Me.CheckActiverDMP.Name = "CheckActiverDMP"
        Me.CheckActiverDMP.Size = New System.Drawing.Size(160, 20)
        Me.CheckActiverDMP.Text = "Activer le DMP"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(175, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(240, 17)
        Me.Label14.Text = "(avec le lecteur de cartes)"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(400, 17)
        Me.Label13.Text = "Base du DMP :"
        '
        'text_bdDMP
        '
        Me.text_bdDMP.Location = New System.Drawing.Point(10, 66)
        Me.text_bdDMP.Name = "text_bdDMP"
        Me.text_bdDMP.Size = New System.Drawing.Size(320, 20)
        Me.text_bdDMP.Enabled = False
        '
        '_Command_des_1
        '
        Me._Command_des_1.Location = New System.Drawing.Point(335, 64)
        Me._Command_des_1.Name = "_Command_des_1"
        Me._Command_des_1.Size = New System.Drawing.Size(83, 24)
        Me._Command_des_1.Text = "Parcourir"
        Me._Command_des_1.Enabled = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 17)
        Me.Label8.Text = "Instance :"
        '
        'text_instanceDMP
        '
        Me.text_instanceDMP.Location = New System.Drawing.Point(75, 93)
        Me.text_instanceDMP.Name = "text_instanceDMP"
        Me.text_instanceDMP.Size = New System.Drawing.Size(60, 20)
        Me.text_instanceDMP.ReadOnly = True
        Me.text_instanceDMP.Enabled = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(150, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 17)
        Me.Label4.Text = "Poste :"
        '
        'text_posteDMP
        '
        Me.text_posteDMP.Location = New System.Drawing.Point(200, 93)
        Me.text_posteDMP.Name = "text_posteDMP"
        Me.text_posteDMP.Size = New System.Drawing.Size(60, 20)
        Me.text_posteDMP.ReadOnly = True
        Me.text_posteDMP.Enabled = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(268, 93)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 20)
        '
        '_rg_1
        '
        Me._rg_1.Location = New System.Drawing.Point(10, 120)
        Me._rg_1.Name = "_rg_1"
        Me._rg_1.Size = New System.Drawing.Size(400, 48)
        Me._rg_1.Controls.Add(Me.rbInterne)
        Me._rg_1.Controls.Add(Me.rbExterne)
        '
        'rbInterne
        '
        Me.rbInterne.Location = New System.Drawing.Point(0, 2)
        Me.rbInterne.Name = "rbInterne"
        Me.rbInterne.Size = New System.Drawing.Size(400, 20)
        Me.rbInterne.Text = "Web PS dans le logiciel"
        '
        'rbExterne
        '
        Me.rbExterne.Location = New System.Drawing.Point(0, 24)
        Me.rbExterne.Name = "rbExterne"
        Me.rbExterne.Size = New System.Drawing.Size(400, 20)
        Me.rbExterne.Text = "Web PS dans le navigateur"
        '
        'cbEnvoiAutoDMP
        '
        Me.cbEnvoiAutoDMP.Location = New System.Drawing.Point(10, 172)
        Me.cbEnvoiAutoDMP.Name = "cbEnvoiAutoDMP"
        Me.cbEnvoiAutoDMP.Size = New System.Drawing.Size(400, 20)
        Me.cbEnvoiAutoDMP.Text = "Envoyer automatiquement les documents au DMP"
        '
        'cbEnvoiDMPSansAut
        '
        Me.cbEnvoiDMPSansAut.Location = New System.Drawing.Point(10, 194)
        Me.cbEnvoiDMPSansAut.Name = "cbEnvoiDMPSansAut"
        Me.cbEnvoiDMPSansAut.Size = New System.Drawing.Size(400, 20)
        Me.cbEnvoiDMPSansAut.Text = "Envoyer sans demander l'autorisation"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 220)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 17)
        Me.Label9.Text = "Délai d'envoi (jours) :"
        '
        'tbDelaiDMP
        '
        Me.tbDelaiDMP.Location = New System.Drawing.Point(175, 217)
        Me.tbDelaiDMP.Name = "tbDelaiDMP"
        Me.tbDelaiDMP.Size = New System.Drawing.Size(60, 20)
        '
        'cbConnectionSecreteParDefaut
        '
        Me.cbConnectionSecreteParDefaut.Location = New System.Drawing.Point(10, 244)
        Me.cbConnectionSecreteParDefaut.Name = "cbConnectionSecreteParDefaut"
        Me.cbConnectionSecreteParDefaut.Size = New System.Drawing.Size(400, 20)
        Me.cbConnectionSecreteParDefaut.Text = "Connexion secrète par défaut"
        '
        'cbIntegrerVSM
        '
        Me.cbIntegrerVSM.Location = New System.Drawing.Point(10, 266)
        Me.cbIntegrerVSM.Name = "cbIntegrerVSM"
        Me.cbIntegrerVSM.Size = New System.Drawing.Size(400, 20)
        Me.cbIntegrerVSM.Text = "Nouveau patient : intégrer le VSM du DMP"
        '
        'cbRecupDocsDMP
        '
        Me.cbRecupDocsDMP.Location = New System.Drawing.Point(10, 288)
        Me.cbRecupDocsDMP.Name = "cbRecupDocsDMP"
        Me.cbRecupDocsDMP.Size = New System.Drawing.Size(400, 20)
        Me.cbRecupDocsDMP.Text = "Récupérer les documents du DMP"
        '
        'Button_choix_types
        '
        Me.Button_choix_types.Location = New System.Drawing.Point(10, 314)
        Me.Button_choix_types.Name = "Button_choix_types"
        Me.Button_choix_types.Size = New System.Drawing.Size(220, 26)
        Me.Button_choix_types.Text = "Types de documents envoyés..."
        '
        'grpINSi
        '
        Me.grpINSi.Location = New System.Drawing.Point(436, 368)
        Me.grpINSi.Name = "grpINSi"
        Me.grpINSi.Size = New System.Drawing.Size(428, 124)
        Me.grpINSi.Text = "INSi et ApCV"
        Me.grpINSi.Controls.Add(Me.Label18)
        Me.grpINSi.Controls.Add(Me.CheckActiverINSI)
        Me.grpINSi.Controls.Add(Me.LabelActiverINSI)
        Me.grpINSi.Controls.Add(Me.Label16)
        Me.grpINSi.Controls.Add(Me._rg_4)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(120, 17)
        Me.Label18.Text = "Téléservice INSi :"
        '
        'CheckActiverINSI
        '
        Me.CheckActiverINSI.Location = New System.Drawing.Point(135, 20)
        Me.CheckActiverINSI.Name = "CheckActiverINSI"
        Me.CheckActiverINSI.Size = New System.Drawing.Size(280, 20)
        Me.CheckActiverINSI.Text = "Activer"
        '
        'LabelActiverINSI
        '
        Me.LabelActiverINSI.Location = New System.Drawing.Point(10, 44)
        Me.LabelActiverINSI.Name = "LabelActiverINSI"
        Me.LabelActiverINSI.Size = New System.Drawing.Size(410, 17)
        Me.LabelActiverINSI.Text = "L'INSi demande le lecteur de cartes et le DMP."
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(10, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 17)
        Me.Label16.Text = "Statut ApCV :"
        '
        '_rg_4
        '
        Me._rg_4.Location = New System.Drawing.Point(135, 64)
        Me._rg_4.Name = "_rg_4"
        Me._rg_4.Size = New System.Drawing.Size(280, 48)
        Me._rg_4.Controls.Add(Me.rbAPCVQualifie)
        Me._rg_4.Controls.Add(Me.rbAPCVRecupere)
        '
        'rbAPCVQualifie
        '
        Me.rbAPCVQualifie.Location = New System.Drawing.Point(0, 2)
        Me.rbAPCVQualifie.Name = "rbAPCVQualifie"
        Me.rbAPCVQualifie.Size = New System.Drawing.Size(280, 20)
        Me.rbAPCVQualifie.Text = "Qualifiée"
        '
        'rbAPCVRecupere
        '
        Me.rbAPCVRecupere.Location = New System.Drawing.Point(0, 24)
        Me.rbAPCVRecupere.Name = "rbAPCVRecupere"
        Me.rbAPCVRecupere.Size = New System.Drawing.Size(280, 20)
        Me.rbAPCVRecupere.Text = "Récupérée"
        '
        'grpMail
        '
        Me.grpMail.Location = New System.Drawing.Point(8, 8)
        Me.grpMail.Name = "grpMail"
        Me.grpMail.Size = New System.Drawing.Size(420, 232)
        Me.grpMail.Text = "Mail"
        Me.grpMail.Controls.Add(Me.CheckBox_MAIL)
        Me.grpMail.Controls.Add(Me._rg_2)
        Me.grpMail.Controls.Add(Me.Label17)
        Me.grpMail.Controls.Add(Me.TextBox_SMTP)
        Me.grpMail.Controls.Add(Me.Label19)
        Me.grpMail.Controls.Add(Me.TextBox_Port)
        Me.grpMail.Controls.Add(Me.cbSSL)
        Me.grpMail.Controls.Add(Me.Label20)
        Me.grpMail.Controls.Add(Me.TextBox_Adresse)
        Me.grpMail.Controls.Add(Me.Label22)
        Me.grpMail.Controls.Add(Me.tbMdpSMTP)
        '
        'CheckBox_MAIL
        '
        Me.CheckBox_MAIL.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox_MAIL.Name = "CheckBox_MAIL"
        Me.CheckBox_MAIL.Size = New System.Drawing.Size(400, 20)
        Me.CheckBox_MAIL.Text = "Activer l'envoi de mails"
        '
        '_rg_2
        '
        Me._rg_2.Location = New System.Drawing.Point(10, 44)
        Me._rg_2.Name = "_rg_2"
        Me._rg_2.Size = New System.Drawing.Size(400, 48)
        Me._rg_2.Controls.Add(Me.RadioButton2)
        Me._rg_2.Controls.Add(Me.RadioButton1)
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(0, 2)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(400, 20)
        Me.RadioButton2.Text = "Messagerie classique (SMTP)"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(0, 24)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(400, 20)
        Me.RadioButton1.Text = "Messagerie sécurisée de santé (MSSanté)"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 102)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 17)
        Me.Label17.Text = "Serveur SMTP :"
        '
        'TextBox_SMTP
        '
        Me.TextBox_SMTP.Location = New System.Drawing.Point(135, 99)
        Me.TextBox_SMTP.Name = "TextBox_SMTP"
        Me.TextBox_SMTP.Size = New System.Drawing.Size(275, 20)
        Me.TextBox_SMTP.Enabled = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 128)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 17)
        Me.Label19.Text = "Port :"
        '
        'TextBox_Port
        '
        Me.TextBox_Port.Location = New System.Drawing.Point(135, 125)
        Me.TextBox_Port.Name = "TextBox_Port"
        Me.TextBox_Port.Size = New System.Drawing.Size(60, 20)
        Me.TextBox_Port.Enabled = False
        '
        'cbSSL
        '
        Me.cbSSL.Location = New System.Drawing.Point(215, 125)
        Me.cbSSL.Name = "cbSSL"
        Me.cbSSL.Size = New System.Drawing.Size(190, 20)
        Me.cbSSL.Text = "Connexion SSL"
        Me.cbSSL.Enabled = False
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10, 154)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 17)
        Me.Label20.Text = "Adresse d'envoi :"
        '
        'TextBox_Adresse
        '
        Me.TextBox_Adresse.Location = New System.Drawing.Point(135, 151)
        Me.TextBox_Adresse.Name = "TextBox_Adresse"
        Me.TextBox_Adresse.Size = New System.Drawing.Size(275, 20)
        Me.TextBox_Adresse.Enabled = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(10, 180)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 17)
        Me.Label22.Text = "Mot de passe :"
        '
        'tbMdpSMTP
        '
        Me.tbMdpSMTP.Location = New System.Drawing.Point(135, 177)
        Me.tbMdpSMTP.Name = "tbMdpSMTP"
        Me.tbMdpSMTP.Size = New System.Drawing.Size(275, 20)
        Me.tbMdpSMTP.Enabled = False
        Me.tbMdpSMTP.PasswordChar = "*"c
        '
        'grpMsOrdo
        '
        Me.grpMsOrdo.Location = New System.Drawing.Point(8, 248)
        Me.grpMsOrdo.Name = "grpMsOrdo"
        Me.grpMsOrdo.Size = New System.Drawing.Size(420, 244)
        Me.grpMsOrdo.Text = "Messagerie Santé (MsOrdo)"
        Me.grpMsOrdo.Controls.Add(Me.CheckBox_msordo)
        Me.grpMsOrdo.Controls.Add(Me._rg_3)
        Me.grpMsOrdo.Controls.Add(Me.Label25)
        Me.grpMsOrdo.Controls.Add(Me.TextBox_msordo)
        Me.grpMsOrdo.Controls.Add(Me.Button_msordo)
        Me.grpMsOrdo.Controls.Add(Me.Label21)
        Me.grpMsOrdo.Controls.Add(Me.TextBox_exemsordo)
        Me.grpMsOrdo.Controls.Add(Me.Button_exemsordo)
        '
        'CheckBox_msordo
        '
        Me.CheckBox_msordo.Location = New System.Drawing.Point(10, 20)
        Me.CheckBox_msordo.Name = "CheckBox_msordo"
        Me.CheckBox_msordo.Size = New System.Drawing.Size(400, 20)
        Me.CheckBox_msordo.Text = "Activer le lien avec la Messagerie Santé"
        '
        '_rg_3
        '
        Me._rg_3.Location = New System.Drawing.Point(10, 44)
        Me._rg_3.Name = "_rg_3"
        Me._rg_3.Size = New System.Drawing.Size(400, 70)
        Me._rg_3.Controls.Add(Me.RadioButton_msordo1)
        Me._rg_3.Controls.Add(Me.RadioButton_msordo2)
        Me._rg_3.Controls.Add(Me.RadioButton_msordo3)
        '
        'RadioButton_msordo1
        '
        Me.RadioButton_msordo1.Location = New System.Drawing.Point(0, 2)
        Me.RadioButton_msordo1.Name = "RadioButton_msordo1"
        Me.RadioButton_msordo1.Size = New System.Drawing.Size(400, 20)
        Me.RadioButton_msordo1.Text = "Envoi à la demande"
        '
        'RadioButton_msordo2
        '
        Me.RadioButton_msordo2.Location = New System.Drawing.Point(0, 24)
        Me.RadioButton_msordo2.Name = "RadioButton_msordo2"
        Me.RadioButton_msordo2.Size = New System.Drawing.Size(400, 20)
        Me.RadioButton_msordo2.Text = "Demander à chaque impression"
        '
        'RadioButton_msordo3
        '
        Me.RadioButton_msordo3.Location = New System.Drawing.Point(0, 46)
        Me.RadioButton_msordo3.Name = "RadioButton_msordo3"
        Me.RadioButton_msordo3.Size = New System.Drawing.Size(400, 20)
        Me.RadioButton_msordo3.Text = "Envoyer sans demander"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(10, 124)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(400, 17)
        Me.Label25.Text = "Dossier des réglages (INI) :"
        '
        'TextBox_msordo
        '
        Me.TextBox_msordo.Location = New System.Drawing.Point(10, 142)
        Me.TextBox_msordo.Name = "TextBox_msordo"
        Me.TextBox_msordo.Size = New System.Drawing.Size(355, 20)
        '
        'Button_msordo
        '
        Me.Button_msordo.Location = New System.Drawing.Point(370, 140)
        Me.Button_msordo.Name = "Button_msordo"
        Me.Button_msordo.Size = New System.Drawing.Size(40, 24)
        Me.Button_msordo.Text = "..."
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 170)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(400, 17)
        Me.Label21.Text = "Programme de la Messagerie Santé :"
        '
        'TextBox_exemsordo
        '
        Me.TextBox_exemsordo.Location = New System.Drawing.Point(10, 188)
        Me.TextBox_exemsordo.Name = "TextBox_exemsordo"
        Me.TextBox_exemsordo.Size = New System.Drawing.Size(355, 20)
        Me.TextBox_exemsordo.Enabled = False
        '
        'Button_exemsordo
        '
        Me.Button_exemsordo.Location = New System.Drawing.Point(370, 186)
        Me.Button_exemsordo.Name = "Button_exemsordo"
        Me.Button_exemsordo.Size = New System.Drawing.Size(40, 24)
        Me.Button_exemsordo.Text = "..."
        Me.Button_exemsordo.Enabled = False
        '
        'GroupBoxMsSante
        '
        Me.GroupBoxMsSante.Location = New System.Drawing.Point(436, 8)
        Me.GroupBoxMsSante.Name = "GroupBoxMsSante"
        Me.GroupBoxMsSante.Size = New System.Drawing.Size(428, 484)
        Me.GroupBoxMsSante.Text = "MSSanté"
        Me.GroupBoxMsSante.Controls.Add(Me.Label27)
        Me.GroupBoxMsSante.Controls.Add(Me.tbMailMssante)
        Me.GroupBoxMsSante.Controls.Add(Me.btAjoutMssante)
        Me.GroupBoxMsSante.Controls.Add(Me.Label28)
        Me.GroupBoxMsSante.Controls.Add(Me.tbPass)
        Me.GroupBoxMsSante.Controls.Add(Me.GroupBox2)
        Me.GroupBoxMsSante.Controls.Add(Me.Label23)
        Me.GroupBoxMsSante.Controls.Add(Me.tbAdresseRetourMsSante)
        Me.GroupBoxMsSante.Controls.Add(Me.Label24)
        Me.GroupBoxMsSante.Controls.Add(Me.cbFreqMajAutoAnnuaire)
        Me.GroupBoxMsSante.Controls.Add(Me.Label29)
        Me.GroupBoxMsSante.Controls.Add(Me.tbEmetteurs)
        Me.GroupBoxMsSante.Controls.Add(Me.cbResultatRecu)
        Me.GroupBoxMsSante.Controls.Add(Me.cbPrescMssante)
        Me.GroupBoxMsSante.Controls.Add(Me.cbCourriersMssante)
        Me.GroupBoxMsSante.Controls.Add(Me.TextBox4)
        Me.GroupBoxMsSante.Controls.Add(Me.Label40)
        Me.GroupBoxMsSante.Controls.Add(Me.Label26)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox4)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox5)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox6)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox7)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox8)
        Me.GroupBoxMsSante.Controls.Add(Me.PictureBox9)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(10, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(125, 17)
        Me.Label27.Text = "Adresse MSSanté :"
        '
        'tbMailMssante
        '
        Me.tbMailMssante.Location = New System.Drawing.Point(140, 21)
        Me.tbMailMssante.Name = "tbMailMssante"
        Me.tbMailMssante.Size = New System.Drawing.Size(195, 20)
        '
        'btAjoutMssante
        '
        Me.btAjoutMssante.Location = New System.Drawing.Point(340, 19)
        Me.btAjoutMssante.Name = "btAjoutMssante"
        Me.btAjoutMssante.Size = New System.Drawing.Size(78, 24)
        Me.btAjoutMssante.Text = "Ajouter"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(125, 17)
        Me.Label28.Text = "Mot de passe :"
        '
        'tbPass
        '
        Me.tbPass.Location = New System.Drawing.Point(140, 47)
        Me.tbPass.Name = "tbPass"
        Me.tbPass.Size = New System.Drawing.Size(195, 20)
        Me.tbPass.PasswordChar = "*"c
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(10, 74)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 196)
        Me.GroupBox2.Text = "Boîtes aux lettres"
        Me.GroupBox2.Controls.Add(Me.ListView1)
        Me.GroupBox2.Controls.Add(Me.btRecupMails)
        Me.GroupBox2.Controls.Add(Me.Label39)
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(8, 18)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(392, 138)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Email})
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.CheckBoxes = True
        '
        'btRecupMails
        '
        Me.btRecupMails.Location = New System.Drawing.Point(8, 162)
        Me.btRecupMails.Name = "btRecupMails"
        Me.btRecupMails.Size = New System.Drawing.Size(190, 26)
        Me.btRecupMails.Text = "Rechercher mes adresses"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(205, 167)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(195, 17)
        Me.Label39.Text = "Suppr : retire l'adresse choisie"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 282)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(125, 17)
        Me.Label23.Text = "Adresse de retour :"
        '
        'tbAdresseRetourMsSante
        '
        Me.tbAdresseRetourMsSante.Location = New System.Drawing.Point(140, 279)
        Me.tbAdresseRetourMsSante.Name = "tbAdresseRetourMsSante"
        Me.tbAdresseRetourMsSante.Size = New System.Drawing.Size(278, 20)
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 308)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(125, 17)
        Me.Label24.Text = "Mise à jour annuaire :"
        '
        'cbFreqMajAutoAnnuaire
        '
        Me.cbFreqMajAutoAnnuaire.Location = New System.Drawing.Point(140, 305)
        Me.cbFreqMajAutoAnnuaire.Name = "cbFreqMajAutoAnnuaire"
        Me.cbFreqMajAutoAnnuaire.Size = New System.Drawing.Size(200, 21)
        Me.cbFreqMajAutoAnnuaire.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFreqMajAutoAnnuaire.Items.AddRange(New Object() {"Jamais", "Toutes les semaines", "Tous les mois", "Tous les 6 mois", "Tous les ans"})
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(10, 334)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(125, 17)
        Me.Label29.Text = "Émetteurs sûrs :"
        '
        'tbEmetteurs
        '
        Me.tbEmetteurs.Location = New System.Drawing.Point(140, 331)
        Me.tbEmetteurs.Name = "tbEmetteurs"
        Me.tbEmetteurs.Size = New System.Drawing.Size(278, 20)
        '
        'cbResultatRecu
        '
        Me.cbResultatRecu.Location = New System.Drawing.Point(10, 360)
        Me.cbResultatRecu.Name = "cbResultatRecu"
        Me.cbResultatRecu.Size = New System.Drawing.Size(408, 20)
        Me.cbResultatRecu.Text = "Alerter à la réception d'un résultat"
        '
        'cbPrescMssante
        '
        Me.cbPrescMssante.Location = New System.Drawing.Point(10, 382)
        Me.cbPrescMssante.Name = "cbPrescMssante"
        Me.cbPrescMssante.Size = New System.Drawing.Size(408, 20)
        Me.cbPrescMssante.Text = "Envoyer les prescriptions par MSSanté"
        '
        'cbCourriersMssante
        '
        Me.cbCourriersMssante.Location = New System.Drawing.Point(10, 404)
        Me.cbCourriersMssante.Name = "cbCourriersMssante"
        Me.cbCourriersMssante.Size = New System.Drawing.Size(408, 20)
        Me.cbCourriersMssante.Text = "Envoyer les courriers par MSSanté"
        '
        'grpReseau
        '
        Me.grpReseau.Location = New System.Drawing.Point(8, 8)
        Me.grpReseau.Name = "grpReseau"
        Me.grpReseau.Size = New System.Drawing.Size(420, 160)
        Me.grpReseau.Text = "Partage réseau"
        Me.grpReseau.Controls.Add(Me.lblLecteurReseau)
        Me.grpReseau.Controls.Add(Me.combo20)
        Me.grpReseau.Controls.Add(Me.lblChemin)
        Me.grpReseau.Controls.Add(Me.Text30)
        Me.grpReseau.Controls.Add(Me.lblUtilisateur)
        Me.grpReseau.Controls.Add(Me.Text31)
        Me.grpReseau.Controls.Add(Me.lblMotDePasse)
        Me.grpReseau.Controls.Add(Me.MaskedTextBox1)
        Me.grpReseau.Controls.Add(Me.SSCheck3)
        '
        'lblLecteurReseau
        '
        Me.lblLecteurReseau.Location = New System.Drawing.Point(10, 24)
        Me.lblLecteurReseau.Name = "lblLecteurReseau"
        Me.lblLecteurReseau.Size = New System.Drawing.Size(120, 17)
        Me.lblLecteurReseau.Text = "Lecteur réseau :"
        '
        'combo20
        '
        Me.combo20.Location = New System.Drawing.Point(135, 21)
        Me.combo20.Name = "combo20"
        Me.combo20.Size = New System.Drawing.Size(80, 21)
        '
        'lblChemin
        '
        Me.lblChemin.Location = New System.Drawing.Point(10, 50)
        Me.lblChemin.Name = "lblChemin"
        Me.lblChemin.Size = New System.Drawing.Size(120, 17)
        Me.lblChemin.Text = "Chemin partagé :"
        '
        'Text30
        '
        Me.Text30.Location = New System.Drawing.Point(135, 47)
        Me.Text30.Name = "Text30"
        Me.Text30.Size = New System.Drawing.Size(275, 20)
        '
        'lblUtilisateur
        '
        Me.lblUtilisateur.Location = New System.Drawing.Point(10, 76)
        Me.lblUtilisateur.Name = "lblUtilisateur"
        Me.lblUtilisateur.Size = New System.Drawing.Size(120, 17)
        Me.lblUtilisateur.Text = "Utilisateur :"
        '
        'Text31
        '
        Me.Text31.Location = New System.Drawing.Point(135, 73)
        Me.Text31.Name = "Text31"
        Me.Text31.Size = New System.Drawing.Size(275, 20)
        '
        'lblMotDePasse
        '
        Me.lblMotDePasse.Location = New System.Drawing.Point(10, 102)
        Me.lblMotDePasse.Name = "lblMotDePasse"
        Me.lblMotDePasse.Size = New System.Drawing.Size(120, 17)
        Me.lblMotDePasse.Text = "Mot de passe :"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(135, 99)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(275, 20)
        Me.MaskedTextBox1.PasswordChar = "*"c
        '
        'SSCheck3
        '
        Me.SSCheck3.Location = New System.Drawing.Point(135, 125)
        Me.SSCheck3.Name = "SSCheck3"
        Me.SSCheck3.Size = New System.Drawing.Size(275, 20)
        Me.SSCheck3.Text = "Connexion au démarrage"
        '
        'Frame_lienag
        '
        Me.Frame_lienag.Location = New System.Drawing.Point(8, 176)
        Me.Frame_lienag.Name = "Frame_lienag"
        Me.Frame_lienag.Size = New System.Drawing.Size(420, 120)
        Me.Frame_lienag.Text = "Agenda"
        Me.Frame_lienag.Controls.Add(Me.Label46)
        Me.Frame_lienag.Controls.Add(Me.SSCheck10)
        Me.Frame_lienag.Controls.Add(Me.CheckSiRDV)
        Me.Frame_lienag.Controls.Add(Me.CheckColorAgenda)
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(10, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(400, 17)
        Me.Label46.Text = ""
        '
        'SSCheck10
        '
        Me.SSCheck10.Location = New System.Drawing.Point(10, 40)
        Me.SSCheck10.Name = "SSCheck10"
        Me.SSCheck10.Size = New System.Drawing.Size(400, 20)
        Me.SSCheck10.Text = "Liste de l'agenda dans le dossier patient"
        '
        'CheckSiRDV
        '
        Me.CheckSiRDV.Location = New System.Drawing.Point(30, 62)
        Me.CheckSiRDV.Name = "CheckSiRDV"
        Me.CheckSiRDV.Size = New System.Drawing.Size(380, 20)
        Me.CheckSiRDV.Text = "Charger les rendez-vous à l'ouverture"
        '
        'CheckColorAgenda
        '
        Me.CheckColorAgenda.Location = New System.Drawing.Point(30, 84)
        Me.CheckColorAgenda.Name = "CheckColorAgenda"
        Me.CheckColorAgenda.Size = New System.Drawing.Size(380, 20)
        Me.CheckColorAgenda.Text = "Couleurs de l'agenda"
        '
        'TextBox4
        '
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Visible = False
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Visible = False
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Visible = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Visible = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Visible = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Visible = False
        '
        'formparamLien
        '
        Me.ClientSize = New System.Drawing.Size(896, 578)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Paramètres des téléservices"
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.btOK)
        Me.Name = "formparamLien"
        Me.Frame_lienag.ResumeLayout(False)
        Me.grpReseau.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxMsSante.ResumeLayout(False)
        Me._rg_3.ResumeLayout(False)
        Me.grpMsOrdo.ResumeLayout(False)
        Me._rg_2.ResumeLayout(False)
        Me.grpMail.ResumeLayout(False)
        Me._rg_4.ResumeLayout(False)
        Me.grpINSi.ResumeLayout(False)
        Me._rg_1.ResumeLayout(False)
        Me.grpDMP.ResumeLayout(False)
        Me.grpLecteurs.ResumeLayout(False)
        Me.TabRofim.ResumeLayout(False)
        Me.TabReseau.ResumeLayout(False)
        Me.TabPageMail.ResumeLayout(False)
        Me.TabINSI.ResumeLayout(False)
        Me.SSTab1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
