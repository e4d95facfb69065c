' InitializeComponent of frmOrdoStructAjout: the controls that its code declares and uses, laid out here.
Partial Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the image list, control arrays, menu and timer that InitializeComponent creates with
    ''' it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ilBdM = New System.Windows.Forms.ImageList(Me.components)
        Me.Frame1 = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.obTEC = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DatedeDebut = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.LabelTypepresc = New System.Windows.Forms.Label()
        Me.ComboTypepresc = New System.Windows.Forms.ComboBox()
        Me.LabelType = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_renouv = New System.Windows.Forms.Label()
        Me.Label_fois = New System.Windows.Forms.Label()
        Me.tbFois = New System.Windows.Forms.TextBox()
        Me.cbLocation = New System.Windows.Forms.CheckBox()
        Me.cbNonRemb = New System.Windows.Forms.CheckBox()
        Me.cbHN = New System.Windows.Forms.CheckBox()
        Me.btReprendrePrescription = New System.Windows.Forms.Button()
        Me.tb_prenom = New System.Windows.Forms.TextBox()
        Me.Tb_nom = New System.Windows.Forms.TextBox()
        Me.tb_dnaiss = New System.Windows.Forms.TextBox()
        Me.ListePrescriptions = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.mnuTEC_stop = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TimerHIS = New System.Windows.Forms.Timer(Me.components)
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.tbDuree = New System.Windows.Forms.TextBox()
        Me.cbDuree_En = New System.Windows.Forms.ComboBox()
        Me.cbTLC = New System.Windows.Forms.CheckBox()
        Me.dtpDateFin = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAjouterManuel = New System.Windows.Forms.Button()
        Me.btnAjouterManuelFermer = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.MSFlexGrid1 = New System.Windows.Forms.DataGridView()
        Me.gridTEC = New System.Windows.Forms.ListView()
        Me.btnstopTEC = New System.Windows.Forms.Button()
        Me.btnRenouvTEC = New System.Windows.Forms.Button()
        Me.btnInfosTEC = New System.Windows.Forms.Button()
        Me._obTEC_0 = New System.Windows.Forms.RadioButton()
        Me._obTEC_1 = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.gridHIS = New System.Windows.Forms.ListView()
        Me.cbSelPatho = New System.Windows.Forms.ComboBox()
        Me.cbSelEtat = New System.Windows.Forms.ComboBox()
        Me.cbSelTLC = New System.Windows.Forms.CheckBox()
        Me.cbSelALD = New System.Windows.Forms.CheckBox()
        Me.tbSelMot = New System.Windows.Forms.TextBox()
        Me.tbSelEffet = New System.Windows.Forms.TextBox()
        Me.cbSelMot = New System.Windows.Forms.ComboBox()
        Me.tbSelDateFin = New System.Windows.Forms.TextBox()
        Me.tbSelDateDebut = New System.Windows.Forms.TextBox()
        Me.cbSelDate = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.EffetInd = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.btnInfosHIS = New System.Windows.Forms.Button()
        Me.btnRenouvHIS = New System.Windows.Forms.Button()
        Me.btnstopHIS = New System.Windows.Forms.Button()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me.tbPrix = New System.Windows.Forms.TextBox()
        Me.tbNombreUP = New System.Windows.Forms.TextBox()
        Me.tbLibelle = New System.Windows.Forms.TextBox()
        Me.tbPosologie = New System.Windows.Forms.TextBox()
        Me.tbCommentaire = New System.Windows.Forms.TextBox()
        Me.tbPresentation = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3D2 = New System.Windows.Forms.Button()
        Me.btposoassis = New System.Windows.Forms.Button()
        Me.comboposologie = New System.Windows.Forms.ComboBox()
        Me.BTordo = New System.Windows.Forms.Button()
        Me.Panel3D4 = New System.Windows.Forms.Button()
        Me.Comboordonnance = New System.Windows.Forms.ComboBox()
        Me.BTexam = New System.Windows.Forms.Button()
        Me.Panel3D1 = New System.Windows.Forms.Button()
        Me.Comboexamen = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.mnutec_infos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnutec_imprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnImprimerTEC = New System.Windows.Forms.Button()
        Me.BtnImprimerHIS = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.SSTab1_Eprescription = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateFin = New System.Windows.Forms.DateTimePicker()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.tbDateNaissance = New System.Windows.Forms.TextBox()
        Me.tbRang = New System.Windows.Forms.TextBox()
        Me.tbOuvrantDroit = New System.Windows.Forms.TextBox()
        Me.tbBeneficiaire = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbSousTypePrescription = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cbTypePresc = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btRechercherPrescription = New System.Windows.Forms.Button()
        Me.cbTypeDate = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btConsulterPrescription = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbEpresc = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btQrCode = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.mnuTEC_stop.Name = "mnuTEC_stop"
        Me.mnuTEC_stop.Text = "Arrêter le traitement"
        Me.mnutec_infos.Name = "mnutec_infos"
        Me.mnutec_infos.Text = "Informations"
        Me.mnutec_imprimer.Name = "mnutec_imprimer"
        Me.mnutec_imprimer.Text = "Imprimer"
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTEC_stop, Me.mnutec_infos, Me.mnutec_imprimer})
        Me.MainMenu1.Name = "MainMenu1"
        Me.Label22.Location = New System.Drawing.Point(8, 165)
        Me.Label22.Size = New System.Drawing.Size(100, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Durée"
        Me.LabelTypepresc.Location = New System.Drawing.Point(8, 23)
        Me.LabelTypepresc.Size = New System.Drawing.Size(120, 20)
        Me.LabelTypepresc.Name = "LabelTypepresc"
        Me.LabelTypepresc.Text = "Type de prescription"
        Me.ComboTypepresc.Location = New System.Drawing.Point(130, 20)
        Me.ComboTypepresc.Size = New System.Drawing.Size(160, 22)
        Me.ComboTypepresc.Name = "ComboTypepresc"
        Me.LabelType.Location = New System.Drawing.Point(310, 23)
        Me.LabelType.Size = New System.Drawing.Size(100, 20)
        Me.LabelType.Name = "LabelType"
        Me.LabelType.Text = "Type d'examen"
        Me.ComboType.Location = New System.Drawing.Point(410, 20)
        Me.ComboType.Size = New System.Drawing.Size(160, 22)
        Me.ComboType.Name = "ComboType"
        Me.Label_renouv.Location = New System.Drawing.Point(8, 193)
        Me.Label_renouv.Size = New System.Drawing.Size(100, 20)
        Me.Label_renouv.Name = "Label_renouv"
        Me.Label_renouv.Text = "Renouveler"
        Me.Label_fois.Location = New System.Drawing.Point(165, 193)
        Me.Label_fois.Size = New System.Drawing.Size(40, 20)
        Me.Label_fois.Name = "Label_fois"
        Me.Label_fois.Text = "fois"
        Me.tbFois.Location = New System.Drawing.Point(110, 190)
        Me.tbFois.Size = New System.Drawing.Size(50, 22)
        Me.tbFois.Name = "tbFois"
        Me.cbLocation.Location = New System.Drawing.Point(8, 218)
        Me.cbLocation.Size = New System.Drawing.Size(140, 22)
        Me.cbLocation.Name = "cbLocation"
        Me.cbLocation.Text = "Location"
        Me.cbNonRemb.Location = New System.Drawing.Point(150, 218)
        Me.cbNonRemb.Size = New System.Drawing.Size(150, 22)
        Me.cbNonRemb.Name = "cbNonRemb"
        Me.cbNonRemb.Text = "Non remboursable"
        Me.cbHN.Location = New System.Drawing.Point(305, 218)
        Me.cbHN.Size = New System.Drawing.Size(150, 22)
        Me.cbHN.Name = "cbHN"
        Me.cbHN.Text = "Hors nomenclature"
        Me.tbDuree.Location = New System.Drawing.Point(110, 162)
        Me.tbDuree.Size = New System.Drawing.Size(50, 22)
        Me.tbDuree.Name = "tbDuree"
        Me.cbDuree_En.Location = New System.Drawing.Point(165, 162)
        Me.cbDuree_En.Size = New System.Drawing.Size(100, 22)
        Me.cbDuree_En.Name = "cbDuree_En"
        Me.cbTLC.Location = New System.Drawing.Point(490, 162)
        Me.cbTLC.Size = New System.Drawing.Size(130, 22)
        Me.cbTLC.Name = "cbTLC"
        Me.cbTLC.Text = "Long cours"
        Me.dtpDateFin.Location = New System.Drawing.Point(275, 162)
        Me.dtpDateFin.Size = New System.Drawing.Size(200, 22)
        Me.dtpDateFin.Name = "dtpDateFin"
        Me.Label5.Location = New System.Drawing.Point(420, 137)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Nombre UP / Prix"
        Me.Label3.Location = New System.Drawing.Point(8, 109)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Commentaire"
        Me.Label4.Location = New System.Drawing.Point(8, 137)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Présentation"
        Me.Label2.Location = New System.Drawing.Point(8, 81)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Posologie"
        Me.Label1.Location = New System.Drawing.Point(8, 53)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Libellé"
        Me.tbPrix.Location = New System.Drawing.Point(620, 134)
        Me.tbPrix.Size = New System.Drawing.Size(80, 22)
        Me.tbPrix.Name = "tbPrix"
        Me.tbNombreUP.Location = New System.Drawing.Point(535, 134)
        Me.tbNombreUP.Size = New System.Drawing.Size(80, 22)
        Me.tbNombreUP.Name = "tbNombreUP"
        Me.tbLibelle.Location = New System.Drawing.Point(110, 50)
        Me.tbLibelle.Size = New System.Drawing.Size(650, 22)
        Me.tbLibelle.Name = "tbLibelle"
        Me.tbPosologie.Location = New System.Drawing.Point(110, 78)
        Me.tbPosologie.Size = New System.Drawing.Size(650, 22)
        Me.tbPosologie.Name = "tbPosologie"
        Me.tbCommentaire.Location = New System.Drawing.Point(110, 106)
        Me.tbCommentaire.Size = New System.Drawing.Size(650, 22)
        Me.tbCommentaire.Name = "tbCommentaire"
        Me.tbPresentation.Location = New System.Drawing.Point(110, 134)
        Me.tbPresentation.Size = New System.Drawing.Size(300, 22)
        Me.tbPresentation.Name = "tbPresentation"
        Me.Button1.Location = New System.Drawing.Point(228, 342)
        Me.Button1.Size = New System.Drawing.Size(90, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Fermer"
        Me.DatedeDebut.Location = New System.Drawing.Point(70, 36)
        Me.DatedeDebut.Size = New System.Drawing.Size(200, 22)
        Me.DatedeDebut.Name = "DatedeDebut"
        Me.btReprendrePrescription.Location = New System.Drawing.Point(620, 430)
        Me.btReprendrePrescription.Size = New System.Drawing.Size(90, 26)
        Me.btReprendrePrescription.Name = "btReprendrePrescription"
        Me.btReprendrePrescription.Text = "Reprendre"
        Me.tb_prenom.Location = New System.Drawing.Point(225, 64)
        Me.tb_prenom.Size = New System.Drawing.Size(130, 22)
        Me.tb_prenom.Name = "tb_prenom"
        Me.Tb_nom.Location = New System.Drawing.Point(70, 64)
        Me.Tb_nom.Size = New System.Drawing.Size(150, 22)
        Me.Tb_nom.Name = "Tb_nom"
        Me.tb_dnaiss.Location = New System.Drawing.Point(430, 64)
        Me.tb_dnaiss.Size = New System.Drawing.Size(90, 22)
        Me.tb_dnaiss.Name = "tb_dnaiss"
        Me.ListePrescriptions.Location = New System.Drawing.Point(6, 124)
        Me.ListePrescriptions.Name = "ListePrescriptions"
        Me.Label25.Location = New System.Drawing.Point(6, 67)
        Me.Label25.Size = New System.Drawing.Size(60, 20)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Patient"
        Me.Label26.Location = New System.Drawing.Point(365, 67)
        Me.Label26.Size = New System.Drawing.Size(60, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Né(e) le"
        Me.Button4.Location = New System.Drawing.Point(238, 344)
        Me.Button4.Size = New System.Drawing.Size(90, 26)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Button4"
        Me.Label12.Location = New System.Drawing.Point(276, 39)
        Me.Label12.Size = New System.Drawing.Size(30, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "au"
        Me.DateFin.Location = New System.Drawing.Point(306, 36)
        Me.DateFin.Size = New System.Drawing.Size(200, 22)
        Me.DateFin.Name = "DateFin"
        Me.Button3.Location = New System.Drawing.Point(586, 344)
        Me.Button3.Size = New System.Drawing.Size(90, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Button3"
        Me.tbDateNaissance.Location = New System.Drawing.Point(662, 92)
        Me.tbDateNaissance.Size = New System.Drawing.Size(90, 22)
        Me.tbDateNaissance.Name = "tbDateNaissance"
        Me.tbRang.Location = New System.Drawing.Point(512, 92)
        Me.tbRang.Size = New System.Drawing.Size(30, 22)
        Me.tbRang.Name = "tbRang"
        Me.tbOuvrantDroit.Location = New System.Drawing.Point(113, 92)
        Me.tbOuvrantDroit.Size = New System.Drawing.Size(120, 22)
        Me.tbOuvrantDroit.Name = "tbOuvrantDroit"
        Me.tbBeneficiaire.Location = New System.Drawing.Point(342, 92)
        Me.tbBeneficiaire.Size = New System.Drawing.Size(120, 22)
        Me.tbBeneficiaire.Name = "tbBeneficiaire"
        Me.Label14.Location = New System.Drawing.Point(550, 95)
        Me.Label14.Size = New System.Drawing.Size(110, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Date de naissance"
        Me.Label15.Location = New System.Drawing.Point(470, 95)
        Me.Label15.Size = New System.Drawing.Size(40, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Rang"
        Me.Label16.Location = New System.Drawing.Point(6, 95)
        Me.Label16.Size = New System.Drawing.Size(105, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "NIR ouvrant droit"
        Me.Label17.Location = New System.Drawing.Point(260, 11)
        Me.Label17.Size = New System.Drawing.Size(70, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Sous-type"
        Me.cbSousTypePrescription.Location = New System.Drawing.Point(335, 8)
        Me.cbSousTypePrescription.Size = New System.Drawing.Size(140, 22)
        Me.cbSousTypePrescription.Name = "cbSousTypePrescription"
        Me.Label18.Location = New System.Drawing.Point(6, 11)
        Me.Label18.Size = New System.Drawing.Size(60, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Type"
        Me.cbTypePresc.Location = New System.Drawing.Point(70, 8)
        Me.cbTypePresc.Size = New System.Drawing.Size(180, 22)
        Me.cbTypePresc.Name = "cbTypePresc"
        Me.Label19.Location = New System.Drawing.Point(485, 11)
        Me.Label19.Size = New System.Drawing.Size(60, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Date de"
        Me.btRechercherPrescription.Location = New System.Drawing.Point(516, 35)
        Me.btRechercherPrescription.Size = New System.Drawing.Size(100, 26)
        Me.btRechercherPrescription.Name = "btRechercherPrescription"
        Me.btRechercherPrescription.Text = "Rechercher"
        Me.cbTypeDate.Location = New System.Drawing.Point(550, 8)
        Me.cbTypeDate.Size = New System.Drawing.Size(150, 22)
        Me.cbTypeDate.Name = "cbTypeDate"
        Me.Label13.Location = New System.Drawing.Point(6, 39)
        Me.Label13.Size = New System.Drawing.Size(60, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Du"
        Me.lblDate.Location = New System.Drawing.Point(330, 435)
        Me.lblDate.Size = New System.Drawing.Size(90, 20)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Text = ""
        Me.Label11.Location = New System.Drawing.Point(298, 435)
        Me.Label11.Size = New System.Drawing.Size(30, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "du"
        Me.btConsulterPrescription.Location = New System.Drawing.Point(525, 430)
        Me.btConsulterPrescription.Size = New System.Drawing.Size(90, 26)
        Me.btConsulterPrescription.Name = "btConsulterPrescription"
        Me.btConsulterPrescription.Text = "Consulter"
        Me.Label20.Location = New System.Drawing.Point(6, 435)
        Me.Label20.Size = New System.Drawing.Size(110, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "N° e-Prescription"
        Me.tbEpresc.Location = New System.Drawing.Point(120, 432)
        Me.tbEpresc.Size = New System.Drawing.Size(170, 22)
        Me.tbEpresc.Name = "tbEpresc"
        Me.Label21.Location = New System.Drawing.Point(240, 95)
        Me.Label21.Size = New System.Drawing.Size(100, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "NIR bénéficiaire"
        Me.btQrCode.Location = New System.Drawing.Point(430, 430)
        Me.btQrCode.Size = New System.Drawing.Size(90, 26)
        Me.btQrCode.Name = "btQrCode"
        Me.btQrCode.Text = "QR code"
        Me.Panel4.Location = New System.Drawing.Point(6, 6)
        Me.Panel4.Size = New System.Drawing.Size(10, 10)
        Me.Panel4.Name = "Panel4"
        Me.Panel11.Location = New System.Drawing.Point(22, 6)
        Me.Panel11.Size = New System.Drawing.Size(10, 10)
        Me.Panel11.Name = "Panel11"
        Me.Panel9.Location = New System.Drawing.Point(38, 6)
        Me.Panel9.Size = New System.Drawing.Size(10, 10)
        Me.Panel9.Name = "Panel9"
        Me.Panel8.Location = New System.Drawing.Point(54, 6)
        Me.Panel8.Size = New System.Drawing.Size(10, 10)
        Me.Panel8.Name = "Panel8"
        Me.Panel7.Location = New System.Drawing.Point(70, 6)
        Me.Panel7.Size = New System.Drawing.Size(10, 10)
        Me.Panel7.Name = "Panel7"
        Me.Panel6.Location = New System.Drawing.Point(86, 6)
        Me.Panel6.Size = New System.Drawing.Size(10, 10)
        Me.Panel6.Name = "Panel6"
        Me.Panel12.Location = New System.Drawing.Point(102, 6)
        Me.Panel12.Size = New System.Drawing.Size(10, 10)
        Me.Panel12.Name = "Panel12"
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(118, 6)
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(134, 6)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(150, 6)
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.btnAnnuler.Location = New System.Drawing.Point(166, 6)
        Me.btnAnnuler.Size = New System.Drawing.Size(90, 26)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Text = "Fermer"
        Me.SSTab1.Location = New System.Drawing.Point(6, 38)
        Me.SSTab1.Size = New System.Drawing.Size(810, 560)
        Me.SSTab1.Name = "SSTab1"
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(6, 604)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(22, 604)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.Button2.Location = New System.Drawing.Point(620, 580)
        Me.Button2.Size = New System.Drawing.Size(90, 26)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Annuler"
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(134, 604)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(150, 604)
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(166, 604)
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(10, 10)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.Frame2.Location = New System.Drawing.Point(6, 6)
        Me.Frame2.Size = New System.Drawing.Size(770, 330)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Text = "Ligne manuelle"
        Me.btnAjouterManuel.Location = New System.Drawing.Point(6, 342)
        Me.btnAjouterManuel.Size = New System.Drawing.Size(90, 26)
        Me.btnAjouterManuel.Name = "btnAjouterManuel"
        Me.btnAjouterManuel.Text = "Ajouter"
        Me.btnAjouterManuelFermer.Location = New System.Drawing.Point(102, 342)
        Me.btnAjouterManuelFermer.Size = New System.Drawing.Size(120, 26)
        Me.btnAjouterManuelFermer.Name = "btnAjouterManuelFermer"
        Me.btnAjouterManuelFermer.Text = "Ajouter et fermer"
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 374)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(770, 100)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Text = "Saisie manuelle"
        Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Text = "Traitements en cours"
        Me._SSTab1_TabPage1.UseVisualStyleBackColor = True
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Text = "Historique"
        Me._SSTab1_TabPage2.UseVisualStyleBackColor = True
        Me.SSTab1_Eprescription.Name = "SSTab1_Eprescription"
        Me.SSTab1_Eprescription.Text = "e-Prescription"
        Me.SSTab1_Eprescription.UseVisualStyleBackColor = True
        Me.MSFlexGrid1.Location = New System.Drawing.Point(6, 6)
        Me.MSFlexGrid1.Size = New System.Drawing.Size(10, 10)
        Me.MSFlexGrid1.Name = "MSFlexGrid1"
        Me.gridTEC.Location = New System.Drawing.Point(6, 22)
        Me.gridTEC.Size = New System.Drawing.Size(770, 380)
        Me.gridTEC.Name = "gridTEC"
        Me.btnstopTEC.Location = New System.Drawing.Point(6, 408)
        Me.btnstopTEC.Size = New System.Drawing.Size(90, 26)
        Me.btnstopTEC.Name = "btnstopTEC"
        Me.btnstopTEC.Text = "Arrêter"
        Me.btnRenouvTEC.Location = New System.Drawing.Point(102, 408)
        Me.btnRenouvTEC.Size = New System.Drawing.Size(90, 26)
        Me.btnRenouvTEC.Name = "btnRenouvTEC"
        Me.btnRenouvTEC.Text = "Renouveler"
        Me.btnInfosTEC.Location = New System.Drawing.Point(198, 408)
        Me.btnInfosTEC.Size = New System.Drawing.Size(90, 26)
        Me.btnInfosTEC.Name = "btnInfosTEC"
        Me.btnInfosTEC.Text = "Infos"
        Me.Frame3.Location = New System.Drawing.Point(294, 408)
        Me.Frame3.Size = New System.Drawing.Size(300, 60)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Text = "Affichage"
        Me.BtnImprimerTEC.Location = New System.Drawing.Point(600, 408)
        Me.BtnImprimerTEC.Size = New System.Drawing.Size(90, 26)
        Me.BtnImprimerTEC.Name = "BtnImprimerTEC"
        Me.BtnImprimerTEC.Text = "Imprimer"
        Me._obTEC_0.Location = New System.Drawing.Point(6, 6)
        Me._obTEC_0.Size = New System.Drawing.Size(130, 22)
        Me._obTEC_0.Name = "_obTEC_0"
        Me._obTEC_0.Text = "Traitements en cours"
        Me._obTEC_1.Location = New System.Drawing.Point(142, 6)
        Me._obTEC_1.Size = New System.Drawing.Size(130, 22)
        Me._obTEC_1.Name = "_obTEC_1"
        Me._obTEC_1.Text = "Tous"
        Me.gridHIS.Location = New System.Drawing.Point(6, 6)
        Me.gridHIS.Size = New System.Drawing.Size(770, 330)
        Me.gridHIS.Name = "gridHIS"
        Me.Frame4.Location = New System.Drawing.Point(6, 342)
        Me.Frame4.Size = New System.Drawing.Size(770, 110)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Text = "Sélection"
        Me.btnInfosHIS.Location = New System.Drawing.Point(6, 458)
        Me.btnInfosHIS.Size = New System.Drawing.Size(90, 26)
        Me.btnInfosHIS.Name = "btnInfosHIS"
        Me.btnInfosHIS.Text = "Infos"
        Me.btnRenouvHIS.Location = New System.Drawing.Point(102, 458)
        Me.btnRenouvHIS.Size = New System.Drawing.Size(90, 26)
        Me.btnRenouvHIS.Name = "btnRenouvHIS"
        Me.btnRenouvHIS.Text = "Renouveler"
        Me.btnstopHIS.Location = New System.Drawing.Point(198, 458)
        Me.btnstopHIS.Size = New System.Drawing.Size(90, 26)
        Me.btnstopHIS.Name = "btnstopHIS"
        Me.btnstopHIS.Text = "Arrêter"
        Me.BtnImprimerHIS.Location = New System.Drawing.Point(294, 458)
        Me.BtnImprimerHIS.Size = New System.Drawing.Size(90, 26)
        Me.BtnImprimerHIS.Name = "BtnImprimerHIS"
        Me.BtnImprimerHIS.Text = "Imprimer"
        Me.cbSelPatho.Location = New System.Drawing.Point(6, 6)
        Me.cbSelPatho.Size = New System.Drawing.Size(160, 22)
        Me.cbSelPatho.Name = "cbSelPatho"
        Me.cbSelEtat.Location = New System.Drawing.Point(172, 6)
        Me.cbSelEtat.Size = New System.Drawing.Size(160, 22)
        Me.cbSelEtat.Name = "cbSelEtat"
        Me.cbSelTLC.Location = New System.Drawing.Point(338, 6)
        Me.cbSelTLC.Size = New System.Drawing.Size(130, 22)
        Me.cbSelTLC.Name = "cbSelTLC"
        Me.cbSelTLC.Text = "Long cours"
        Me.cbSelALD.Location = New System.Drawing.Point(474, 6)
        Me.cbSelALD.Size = New System.Drawing.Size(130, 22)
        Me.cbSelALD.Name = "cbSelALD"
        Me.cbSelALD.Text = "ALD"
        Me.tbSelMot.Location = New System.Drawing.Point(610, 6)
        Me.tbSelMot.Size = New System.Drawing.Size(120, 22)
        Me.tbSelMot.Name = "tbSelMot"
        Me.tbSelEffet.Location = New System.Drawing.Point(6, 34)
        Me.tbSelEffet.Size = New System.Drawing.Size(120, 22)
        Me.tbSelEffet.Name = "tbSelEffet"
        Me.cbSelMot.Location = New System.Drawing.Point(132, 34)
        Me.cbSelMot.Size = New System.Drawing.Size(160, 22)
        Me.cbSelMot.Name = "cbSelMot"
        Me.tbSelDateFin.Location = New System.Drawing.Point(298, 34)
        Me.tbSelDateFin.Size = New System.Drawing.Size(120, 22)
        Me.tbSelDateFin.Name = "tbSelDateFin"
        Me.tbSelDateDebut.Location = New System.Drawing.Point(424, 34)
        Me.tbSelDateDebut.Size = New System.Drawing.Size(120, 22)
        Me.tbSelDateDebut.Name = "tbSelDateDebut"
        Me.cbSelDate.Location = New System.Drawing.Point(550, 34)
        Me.cbSelDate.Size = New System.Drawing.Size(160, 22)
        Me.cbSelDate.Name = "cbSelDate"
        Me.Label10.Location = New System.Drawing.Point(6, 62)
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Etat"
        Me.Label9.Location = New System.Drawing.Point(122, 62)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Pathologie"
        Me.Label8.Location = New System.Drawing.Point(238, 62)
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Mot"
        Me.EffetInd.Location = New System.Drawing.Point(354, 62)
        Me.EffetInd.Size = New System.Drawing.Size(110, 20)
        Me.EffetInd.Name = "EffetInd"
        Me.EffetInd.Text = "Effet indés."
        Me.Label7.Location = New System.Drawing.Point(470, 62)
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "au"
        Me.Label6.Location = New System.Drawing.Point(586, 62)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Date"
        Me.Panel3D2.Location = New System.Drawing.Point(6, 6)
        Me.Panel3D2.Size = New System.Drawing.Size(90, 26)
        Me.Panel3D2.Name = "Panel3D2"
        Me.Panel3D2.Text = ""
        Me.btposoassis.Location = New System.Drawing.Point(102, 6)
        Me.btposoassis.Size = New System.Drawing.Size(90, 26)
        Me.btposoassis.Name = "btposoassis"
        Me.btposoassis.Text = "Assistant"
        Me.comboposologie.Location = New System.Drawing.Point(198, 6)
        Me.comboposologie.Size = New System.Drawing.Size(500, 22)
        Me.comboposologie.Name = "comboposologie"
        Me.BTordo.Location = New System.Drawing.Point(6, 38)
        Me.BTordo.Size = New System.Drawing.Size(90, 26)
        Me.BTordo.Name = "BTordo"
        Me.BTordo.Text = "Ordo."
        Me.Panel3D4.Location = New System.Drawing.Point(102, 38)
        Me.Panel3D4.Size = New System.Drawing.Size(90, 26)
        Me.Panel3D4.Name = "Panel3D4"
        Me.Panel3D4.Text = ""
        Me.Comboordonnance.Location = New System.Drawing.Point(198, 38)
        Me.Comboordonnance.Size = New System.Drawing.Size(500, 22)
        Me.Comboordonnance.Name = "Comboordonnance"
        Me.BTexam.Location = New System.Drawing.Point(6, 70)
        Me.BTexam.Size = New System.Drawing.Size(90, 26)
        Me.BTexam.Name = "BTexam"
        Me.BTexam.Text = "Examens"
        Me.Panel3D1.Location = New System.Drawing.Point(102, 70)
        Me.Panel3D1.Size = New System.Drawing.Size(90, 26)
        Me.Panel3D1.Name = "Panel3D1"
        Me.Panel3D1.Text = ""
        Me.Comboexamen.Location = New System.Drawing.Point(198, 70)
        Me.Comboexamen.Size = New System.Drawing.Size(500, 22)
        Me.Comboexamen.Name = "Comboexamen"
        Me.ilBdM.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilBdM.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ilBdM.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ilBdM.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ilBdM.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.RowCount = 3
        Me.Panel4.Visible = False
        Me.Panel11.Visible = False
        Me.Panel9.Visible = False
        Me.Panel8.Visible = False
        Me.Panel7.Visible = False
        Me.Panel6.Visible = False
        Me.Panel12.Visible = False
        Me.TableLayoutPanel10.Visible = False
        Me.TableLayoutPanel9.Visible = False
        Me.TableLayoutPanel8.Visible = False
        Me.TableLayoutPanel2.Visible = False
        Me.TableLayoutPanel3.Visible = False
        Me.TableLayoutPanel4.Visible = False
        Me.TableLayoutPanel5.Visible = False
        Me.TableLayoutPanel6.Visible = False
        Me.gridHIS.View = System.Windows.Forms.View.Details
        Me.gridHIS.FullRowSelect = True
        Me.gridHIS.HideSelection = False
        Me.gridTEC.View = System.Windows.Forms.View.Details
        Me.gridTEC.FullRowSelect = True
        Me.gridTEC.HideSelection = False
        Me.ListePrescriptions.View = System.Windows.Forms.View.Details
        Me.ListePrescriptions.FullRowSelect = True
        Me.ListePrescriptions.HideSelection = False
        Me.SSTab1.Location = New System.Drawing.Point(4, 4)
        Me.btnAnnuler.Location = New System.Drawing.Point(724, 580)
        Me.Button2.Location = New System.Drawing.Point(620, 580)
        Me.gridHIS.CheckBoxes = True
        Me.gridTEC.CheckBoxes = True
        Me.gridTEC.ContextMenuStrip = Me.MainMenu1
        Me.ListePrescriptions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        ' Sized once its columns are there: its Resize handler sets them.
        Me.ListePrescriptions.Size = New System.Drawing.Size(770, 300)
        Me.ColumnHeader1.Text = "Prescription"
        Me.ColumnHeader2.Text = "Nom"
        Me.ColumnHeader3.Text = "Prénom"
        Me.ColumnHeader4.Text = "Date de naissance"
        Me.ColumnHeader5.Text = "Motif"
        Me.ColumnHeader6.Text = "Patient"
        Me.MSFlexGrid1.Visible = False
        Me.tbPrix.Visible = True
        Me.cbDuree_En.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDuree_En.Items.AddRange(New Object() {"Minute(s)", "Heure(s)", "Jour(s)", "Semaine(s)", "Mois", "Année(s)"})
        ' The search's types, as btRechercherPrescription_Click reads and sends them, and the date its range applies to.
        Me.cbTypePresc.Items.AddRange(New Object() {"TOUTES PRESCRIPTIONS", "PRODUITS_SANTE", "BIO", "KINE", "INFIRMIER", "PEDICURE", "ORTHOPHONISTE", "ORTHOPTISTE"})
        Me.cbTypeDate.Items.AddRange(New Object() {"PRESCRIPTION"})
        ' No code gives these two buttons a job.
        Me.Button3.Visible = False
        Me.Button4.Visible = False
        Me.cbSelEtat.Items.AddRange(New Object() {"Tous", "En cours", "Arrêtés", "Terminés"})
        Me.cbSelDate.Items.AddRange(New Object() {"Date de début", "Date de fin"})
        Me.TimerHIS.Interval = 500
        Me.obTEC.SetIndex(Me._obTEC_0, CType(0, Short))
        Me.obTEC.SetIndex(Me._obTEC_1, CType(1, Short))
        Me.Frame2.Controls.Add(Me.LabelTypepresc)
        Me.Frame2.Controls.Add(Me.ComboTypepresc)
        Me.Frame2.Controls.Add(Me.LabelType)
        Me.Frame2.Controls.Add(Me.ComboType)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.tbLibelle)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.tbPosologie)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.tbCommentaire)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.tbPresentation)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.tbNombreUP)
        Me.Frame2.Controls.Add(Me.tbPrix)
        Me.Frame2.Controls.Add(Me.Label22)
        Me.Frame2.Controls.Add(Me.tbDuree)
        Me.Frame2.Controls.Add(Me.cbDuree_En)
        Me.Frame2.Controls.Add(Me.dtpDateFin)
        Me.Frame2.Controls.Add(Me.cbTLC)
        Me.Frame2.Controls.Add(Me.Label_renouv)
        Me.Frame2.Controls.Add(Me.tbFois)
        Me.Frame2.Controls.Add(Me.Label_fois)
        Me.Frame2.Controls.Add(Me.cbLocation)
        Me.Frame2.Controls.Add(Me.cbNonRemb)
        Me.Frame2.Controls.Add(Me.cbHN)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label18)
        Me.SSTab1_Eprescription.Controls.Add(Me.cbTypePresc)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label17)
        Me.SSTab1_Eprescription.Controls.Add(Me.cbSousTypePrescription)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label19)
        Me.SSTab1_Eprescription.Controls.Add(Me.cbTypeDate)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label13)
        Me.SSTab1_Eprescription.Controls.Add(Me.DatedeDebut)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label12)
        Me.SSTab1_Eprescription.Controls.Add(Me.DateFin)
        Me.SSTab1_Eprescription.Controls.Add(Me.btRechercherPrescription)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label25)
        Me.SSTab1_Eprescription.Controls.Add(Me.Tb_nom)
        Me.SSTab1_Eprescription.Controls.Add(Me.tb_prenom)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label26)
        Me.SSTab1_Eprescription.Controls.Add(Me.tb_dnaiss)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label16)
        Me.SSTab1_Eprescription.Controls.Add(Me.tbOuvrantDroit)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label21)
        Me.SSTab1_Eprescription.Controls.Add(Me.tbBeneficiaire)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label15)
        Me.SSTab1_Eprescription.Controls.Add(Me.tbRang)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label14)
        Me.SSTab1_Eprescription.Controls.Add(Me.tbDateNaissance)
        Me.SSTab1_Eprescription.Controls.Add(Me.ListePrescriptions)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label20)
        Me.SSTab1_Eprescription.Controls.Add(Me.tbEpresc)
        Me.SSTab1_Eprescription.Controls.Add(Me.Label11)
        Me.SSTab1_Eprescription.Controls.Add(Me.lblDate)
        Me.SSTab1_Eprescription.Controls.Add(Me.btQrCode)
        Me.SSTab1_Eprescription.Controls.Add(Me.btConsulterPrescription)
        Me.SSTab1_Eprescription.Controls.Add(Me.btReprendrePrescription)
        Me.SSTab1_Eprescription.Controls.Add(Me.Button3)
        Me.SSTab1_Eprescription.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.TableLayoutPanel8)
        Me.Controls.Add(Me.TableLayoutPanel9)
        Me.Controls.Add(Me.TableLayoutPanel10)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel4)
        Me._SSTab1_TabPage0.Controls.Add(Me.TableLayoutPanel1)
        Me._SSTab1_TabPage0.Controls.Add(Me.Button1)
        Me._SSTab1_TabPage0.Controls.Add(Me.btnAjouterManuelFermer)
        Me._SSTab1_TabPage0.Controls.Add(Me.btnAjouterManuel)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_Eprescription)
        Me._SSTab1_TabPage1.Controls.Add(Me.BtnImprimerTEC)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage1.Controls.Add(Me.btnInfosTEC)
        Me._SSTab1_TabPage1.Controls.Add(Me.btnRenouvTEC)
        Me._SSTab1_TabPage1.Controls.Add(Me.btnstopTEC)
        Me._SSTab1_TabPage1.Controls.Add(Me.gridTEC)
        Me._SSTab1_TabPage1.Controls.Add(Me.MSFlexGrid1)
        Me.Frame3.Controls.Add(Me._obTEC_1)
        Me.Frame3.Controls.Add(Me._obTEC_0)
        Me._SSTab1_TabPage2.Controls.Add(Me.BtnImprimerHIS)
        Me._SSTab1_TabPage2.Controls.Add(Me.btnstopHIS)
        Me._SSTab1_TabPage2.Controls.Add(Me.btnRenouvHIS)
        Me._SSTab1_TabPage2.Controls.Add(Me.btnInfosHIS)
        Me._SSTab1_TabPage2.Controls.Add(Me.Frame4)
        Me._SSTab1_TabPage2.Controls.Add(Me.gridHIS)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Controls.Add(Me.EffetInd)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Label9)
        Me.Frame4.Controls.Add(Me.Label10)
        Me.Frame4.Controls.Add(Me.cbSelDate)
        Me.Frame4.Controls.Add(Me.tbSelDateDebut)
        Me.Frame4.Controls.Add(Me.tbSelDateFin)
        Me.Frame4.Controls.Add(Me.cbSelMot)
        Me.Frame4.Controls.Add(Me.tbSelEffet)
        Me.Frame4.Controls.Add(Me.tbSelMot)
        Me.Frame4.Controls.Add(Me.cbSelALD)
        Me.Frame4.Controls.Add(Me.cbSelTLC)
        Me.Frame4.Controls.Add(Me.cbSelEtat)
        Me.Frame4.Controls.Add(Me.cbSelPatho)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3D2)
        Me.TableLayoutPanel1.Controls.Add(Me.btposoassis)
        Me.TableLayoutPanel1.Controls.Add(Me.comboposologie)
        Me.TableLayoutPanel1.Controls.Add(Me.BTordo)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3D4)
        Me.TableLayoutPanel1.Controls.Add(Me.Comboordonnance)
        Me.TableLayoutPanel1.Controls.Add(Me.BTexam)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3D1)
        Me.TableLayoutPanel1.Controls.Add(Me.Comboexamen)
        Me.Name = "frmOrdoStructAjout"
        Me.ClientSize = New System.Drawing.Size(820, 620)
        Me.Text = "Ajouter une ligne à l'ordonnance"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
