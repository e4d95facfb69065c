' InitializeComponent of OrdoStruct: the controls that its code declares and uses, laid out here.
Partial Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The tooltip, context menus, image lists and timer are created in it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtpDateOrdo = New System.Windows.Forms.DateTimePicker()
        Me._Imagetab_9 = New System.Windows.Forms.Button()
        Me.Ctxms1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MonterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescendreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifierLaLigneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerLaLigneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BCBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VidalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_trans_manu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLP0 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnu_info = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_edit_coment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_ajouter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_assos_patho = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_inserer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_modifier_duree = New System.Windows.Forms.ToolStripMenuItem()
        Me.g = New System.Windows.Forms.DataGridView()
        Me.TLP_CheckedListBox = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_reduire = New System.Windows.Forms.Button()
        Me.CheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.Button_detail = New System.Windows.Forms.Button()
        Me.Button_pharmacie = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckBox_ePrescription = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DMP = New System.Windows.Forms.CheckBox()
        Me.btMsSante = New System.Windows.Forms.Button()
        Me.lblConsentement = New System.Windows.Forms.Label()
        Me.Label_pharmacieHabilitee = New System.Windows.Forms.Label()
        Me.TLP_OrdoType = New System.Windows.Forms.TableLayoutPanel()
        Me.BtOrdoType = New System.Windows.Forms.Button()
        Me.cmbOrdoType = New System.Windows.Forms.ComboBox()
        Me.TLB_Prescripteur = New System.Windows.Forms.TableLayoutPanel()
        Me.BtPrescripteur = New System.Windows.Forms.Button()
        Me.Ctxm_ordotype = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Del = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Config = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbOrdoType = New System.Windows.Forms.TextBox()
        Me.cmbPresc = New System.Windows.Forms.ComboBox()
        Me.btnEnrOT = New System.Windows.Forms.Button()
        Me.imgLegende = New System.Windows.Forms.PictureBox()
        Me.ImageListBoutons = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerWarning = New System.Windows.Forms.Timer(Me.components)
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.cbOrdoStruct = New System.Windows.Forms.CheckBox()
        Me.btnModifier = New System.Windows.Forms.Button()
        Me.btnComment = New System.Windows.Forms.Button()
        Me.btnSautLigne = New System.Windows.Forms.Button()
        Me.cbAvecSuppr = New System.Windows.Forms.CheckBox()
        Me.btnPathoOrdo = New System.Windows.Forms.Button()
        Me.btnPathoLigne = New System.Windows.Forms.Button()
        Me.btnCorbeille = New System.Windows.Forms.Button()
        Me.btnManuel = New System.Windows.Forms.Button()
        Me.btnVidal = New System.Windows.Forms.Button()
        Me.btnBCB = New System.Windows.Forms.Button()
        Me.btnSupprimer = New System.Windows.Forms.Button()
        Me.btnMonter = New System.Windows.Forms.Button()
        Me.btnDescendre = New System.Windows.Forms.Button()
        Me.tbCalculTaille = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblPrix = New System.Windows.Forms.TextBox()
        Me.lblLegende = New System.Windows.Forms.Label()
        Me.imgON = New System.Windows.Forms.PictureBox()
        Me.imgOFF = New System.Windows.Forms.PictureBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Imagetab = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.mnuItem = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me._mnuItem_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCorbeille = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModifierLigne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoDet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCommentLigne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupprimerLigne = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepx8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMonter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDescendre = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBCB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVidal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuManuel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPathoLigne = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSautLigne = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTransformManuel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLigne = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.SuspendLayout()
        Me.MonterToolStripMenuItem.Name = "MonterToolStripMenuItem"
        Me.MonterToolStripMenuItem.Text = "Monter"
        Me.DescendreToolStripMenuItem.Name = "DescendreToolStripMenuItem"
        Me.DescendreToolStripMenuItem.Text = "Descendre"
        Me.ModifierLaLigneToolStripMenuItem.Name = "ModifierLaLigneToolStripMenuItem"
        Me.ModifierLaLigneToolStripMenuItem.Text = "Modifier la ligne"
        Me.SupprimerLaLigneToolStripMenuItem.Name = "SupprimerLaLigneToolStripMenuItem"
        Me.SupprimerLaLigneToolStripMenuItem.Text = "Supprimer la ligne"
        Me.BCBToolStripMenuItem.Name = "BCBToolStripMenuItem"
        Me.BCBToolStripMenuItem.Text = "BCB"
        Me.VidalToolStripMenuItem.Name = "VidalToolStripMenuItem"
        Me.VidalToolStripMenuItem.Text = "Vidal"
        Me.mnu_trans_manu.Name = "mnu_trans_manu"
        Me.mnu_trans_manu.Text = "Transformer en ligne manuelle"
        Me.mnu_info.Name = "mnu_info"
        Me.mnu_info.Text = "Informations"
        Me.mnu_edit_coment.Name = "mnu_edit_coment"
        Me.mnu_edit_coment.Text = "Modifier le commentaire"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.mnu_ajouter.Name = "mnu_ajouter"
        Me.mnu_ajouter.Text = "Ajouter"
        Me.mnu_assos_patho.Name = "mnu_assos_patho"
        Me.mnu_assos_patho.Text = "Associer une pathologie"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.mnu_inserer.Name = "mnu_inserer"
        Me.mnu_inserer.Text = "Insérer"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.mnu_modifier_duree.Name = "mnu_modifier_duree"
        Me.mnu_modifier_duree.Text = "Modifier la durée"
        Me.MenuItem_Save.Name = "MenuItem_Save"
        Me.MenuItem_Save.Text = "Enregistrer"
        Me.MenuItem_Del.Name = "MenuItem_Del"
        Me.MenuItem_Del.Text = "Supprimer"
        Me.MenuItem_Config.Name = "MenuItem_Config"
        Me.MenuItem_Config.Text = "Configurer"
        Me._mnuItem_0.Name = "_mnuItem_0"
        Me._mnuItem_0.Text = "Corbeille"
        Me.mnuCorbeille.Name = "mnuCorbeille"
        Me.mnuCorbeille.Text = "Corbeille"
        Me.mnuModifierLigne.Name = "mnuModifierLigne"
        Me.mnuModifierLigne.Text = "Modifier"
        Me.mnuInfoDet.Name = "mnuInfoDet"
        Me.mnuInfoDet.Text = "Informations"
        Me.mnuCommentLigne.Name = "mnuCommentLigne"
        Me.mnuCommentLigne.Text = "Commentaire"
        Me.mnuSupprimerLigne.Name = "mnuSupprimerLigne"
        Me.mnuSupprimerLigne.Text = "Supprimer"
        Me.sepx8.Name = "sepx8"
        Me.mnuMonter.Name = "mnuMonter"
        Me.mnuMonter.Text = "Monter"
        Me.mnuDescendre.Name = "mnuDescendre"
        Me.mnuDescendre.Text = "Descendre"
        Me.sep1.Name = "sep1"
        Me.mnuBCB.Name = "mnuBCB"
        Me.mnuBCB.Text = "BCB"
        Me.mnuVidal.Name = "mnuVidal"
        Me.mnuVidal.Text = "Vidal"
        Me.mnuManuel.Name = "mnuManuel"
        Me.mnuManuel.Text = "Manuel"
        Me.mnuPathoLigne.Name = "mnuPathoLigne"
        Me.mnuPathoLigne.Text = "Pathologie"
        Me.sep3.Name = "sep3"
        Me.mnuSautLigne.Name = "mnuSautLigne"
        Me.mnuSautLigne.Text = "Saut de ligne"
        Me.sep2.Name = "sep2"
        Me.mnuTransformManuel.Name = "mnuTransformManuel"
        Me.mnuTransformManuel.Text = "Transformer en ligne manuelle"
        Me.mnuLigne.Name = "mnuLigne"
        Me.mnuLigne.Text = "Ligne"
        Me.Ctxms1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_info, Me.mnu_edit_coment, Me.mnu_modifier_duree, Me.ToolStripSeparator1, Me.MonterToolStripMenuItem, Me.DescendreToolStripMenuItem, Me.ToolStripSeparator2, Me.ModifierLaLigneToolStripMenuItem, Me.SupprimerLaLigneToolStripMenuItem, Me.ToolStripSeparator3, Me.mnu_ajouter, Me.mnu_inserer, Me.mnu_assos_patho, Me.ToolStripSeparator4, Me.BCBToolStripMenuItem, Me.VidalToolStripMenuItem, Me.mnu_trans_manu})
        Me.Ctxms1.Name = "Ctxms1"
        Me.Ctxm_ordotype.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_Save, Me.MenuItem_Del, Me.MenuItem_Config})
        Me.Ctxm_ordotype.Name = "Ctxm_ordotype"
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLigne, Me.mnuCorbeille})
        Me.MainMenu1.Name = "MainMenu1"
        Me.mnuLigne.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuModifierLigne, Me.mnuInfoDet, Me.mnuCommentLigne, Me.mnuSupprimerLigne, Me.sepx8, Me.mnuMonter, Me.mnuDescendre, Me.sep1, Me.mnuBCB, Me.mnuVidal, Me.mnuManuel, Me.mnuPathoLigne, Me.sep3, Me.mnuSautLigne, Me.sep2, Me.mnuTransformManuel})
        Me.mnuCorbeille.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuItem_0})
        Me.g.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.Column1.Name = "Column1"
        Me.Column1.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Libellé"
        Me.Column3.Name = "Column3"
        Me.Column3.HeaderText = "ALD / État"
        Me.Column4.Name = "Column4"
        Me.Column4.HeaderText = "TLC / Date"
        Me.dtpDateOrdo.Location = New System.Drawing.Point(6, 6)
        Me.dtpDateOrdo.Size = New System.Drawing.Size(130, 22)
        Me.dtpDateOrdo.Name = "dtpDateOrdo"
        Me._Imagetab_9.Location = New System.Drawing.Point(142, 6)
        Me._Imagetab_9.Size = New System.Drawing.Size(26, 26)
        Me._Imagetab_9.Name = "_Imagetab_9"
        Me._Imagetab_9.Text = ""
        Me.TLP_OrdoType.Location = New System.Drawing.Point(174, 6)
        Me.TLP_OrdoType.Size = New System.Drawing.Size(300, 30)
        Me.TLP_OrdoType.Name = "TLP_OrdoType"
        Me.TLB_Prescripteur.Location = New System.Drawing.Point(480, 6)
        Me.TLB_Prescripteur.Size = New System.Drawing.Size(300, 30)
        Me.TLB_Prescripteur.Name = "TLB_Prescripteur"
        Me.tbOrdoType.Location = New System.Drawing.Point(6, 42)
        Me.tbOrdoType.Size = New System.Drawing.Size(120, 22)
        Me.tbOrdoType.Name = "tbOrdoType"
        Me.btnEnrOT.Location = New System.Drawing.Point(132, 42)
        Me.btnEnrOT.Size = New System.Drawing.Size(90, 26)
        Me.btnEnrOT.Name = "btnEnrOT"
        Me.btnEnrOT.Text = "Enregistrer"
        Me.imgLegende.Location = New System.Drawing.Point(228, 42)
        Me.imgLegende.Size = New System.Drawing.Size(16, 16)
        Me.imgLegende.Name = "imgLegende"
        Me.btnInfo.Location = New System.Drawing.Point(250, 42)
        Me.btnInfo.Size = New System.Drawing.Size(90, 26)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Text = "Info"
        Me.cbOrdoStruct.Location = New System.Drawing.Point(346, 42)
        Me.cbOrdoStruct.Size = New System.Drawing.Size(130, 22)
        Me.cbOrdoStruct.Name = "cbOrdoStruct"
        Me.cbOrdoStruct.Text = "Ordonnance structurée"
        Me.btnModifier.Location = New System.Drawing.Point(482, 42)
        Me.btnModifier.Size = New System.Drawing.Size(90, 26)
        Me.btnModifier.Name = "btnModifier"
        Me.btnModifier.Text = "Modifier"
        Me.btnComment.Location = New System.Drawing.Point(578, 42)
        Me.btnComment.Size = New System.Drawing.Size(90, 26)
        Me.btnComment.Name = "btnComment"
        Me.btnComment.Text = "Commentaire"
        Me.btnSautLigne.Location = New System.Drawing.Point(674, 42)
        Me.btnSautLigne.Size = New System.Drawing.Size(90, 26)
        Me.btnSautLigne.Name = "btnSautLigne"
        Me.btnSautLigne.Text = "Saut de ligne"
        Me.cbAvecSuppr.Location = New System.Drawing.Point(6, 74)
        Me.cbAvecSuppr.Size = New System.Drawing.Size(130, 22)
        Me.cbAvecSuppr.Name = "cbAvecSuppr"
        Me.cbAvecSuppr.Text = "Avec supprimés"
        Me.btnPathoOrdo.Location = New System.Drawing.Point(142, 74)
        Me.btnPathoOrdo.Size = New System.Drawing.Size(90, 26)
        Me.btnPathoOrdo.Name = "btnPathoOrdo"
        Me.btnPathoOrdo.Text = "Patho. ordo"
        Me.btnPathoLigne.Location = New System.Drawing.Point(238, 74)
        Me.btnPathoLigne.Size = New System.Drawing.Size(90, 26)
        Me.btnPathoLigne.Name = "btnPathoLigne"
        Me.btnPathoLigne.Text = "Patho. ligne"
        Me.btnCorbeille.Location = New System.Drawing.Point(334, 74)
        Me.btnCorbeille.Size = New System.Drawing.Size(90, 26)
        Me.btnCorbeille.Name = "btnCorbeille"
        Me.btnCorbeille.Text = "Corbeille"
        Me.btnManuel.Location = New System.Drawing.Point(430, 74)
        Me.btnManuel.Size = New System.Drawing.Size(90, 26)
        Me.btnManuel.Name = "btnManuel"
        Me.btnManuel.Text = "Manuel"
        Me.btnVidal.Location = New System.Drawing.Point(526, 74)
        Me.btnVidal.Size = New System.Drawing.Size(90, 26)
        Me.btnVidal.Name = "btnVidal"
        Me.btnVidal.Text = "Vidal"
        Me.btnBCB.Location = New System.Drawing.Point(622, 74)
        Me.btnBCB.Size = New System.Drawing.Size(90, 26)
        Me.btnBCB.Name = "btnBCB"
        Me.btnBCB.Text = "BCB"
        Me.btnSupprimer.Location = New System.Drawing.Point(6, 106)
        Me.btnSupprimer.Size = New System.Drawing.Size(90, 26)
        Me.btnSupprimer.Name = "btnSupprimer"
        Me.btnSupprimer.Text = "Supprimer"
        Me.btnMonter.Location = New System.Drawing.Point(102, 106)
        Me.btnMonter.Size = New System.Drawing.Size(90, 26)
        Me.btnMonter.Name = "btnMonter"
        Me.btnMonter.Text = "Monter"
        Me.btnDescendre.Location = New System.Drawing.Point(198, 106)
        Me.btnDescendre.Size = New System.Drawing.Size(90, 26)
        Me.btnDescendre.Name = "btnDescendre"
        Me.btnDescendre.Text = "Descendre"
        Me.tbCalculTaille.Location = New System.Drawing.Point(294, 106)
        Me.tbCalculTaille.Size = New System.Drawing.Size(120, 22)
        Me.tbCalculTaille.Name = "tbCalculTaille"
        Me.lblLegende.Location = New System.Drawing.Point(420, 106)
        Me.lblLegende.Size = New System.Drawing.Size(110, 20)
        Me.lblLegende.Name = "lblLegende"
        Me.lblLegende.Text = ""
        Me.imgON.Location = New System.Drawing.Point(536, 106)
        Me.imgON.Size = New System.Drawing.Size(16, 16)
        Me.imgON.Name = "imgON"
        Me.imgOFF.Location = New System.Drawing.Point(558, 106)
        Me.imgOFF.Size = New System.Drawing.Size(16, 16)
        Me.imgOFF.Name = "imgOFF"
        Me.lblDate.Location = New System.Drawing.Point(580, 106)
        Me.lblDate.Size = New System.Drawing.Size(110, 20)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Text = "Date"
        Me.Label2.Location = New System.Drawing.Point(6, 138)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = ""
        Me.TLP0.Location = New System.Drawing.Point(6, 6)
        Me.TLP0.Size = New System.Drawing.Size(10, 10)
        Me.TLP0.Name = "TLP0"
        ' The five rows that the prescription screen sets (load_Ordo_struct: the button row TLP2 at the top, row 4 collapsed).
        Me.TLP0.RowCount = 5
        For i As Integer = 0 To 4
            Me.TLP0.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Next
        Me.Panel1.Name = "Panel1"
        Me.TLP1.Location = New System.Drawing.Point(388, 6)
        Me.TLP1.Size = New System.Drawing.Size(10, 10)
        Me.TLP1.Name = "TLP1"
        Me.TLP2.Location = New System.Drawing.Point(404, 6)
        Me.TLP2.Size = New System.Drawing.Size(10, 10)
        Me.TLP2.Name = "TLP2"
        Me.Panel2.Name = "Panel2"
        Me.g.Name = "g"
        Me.TLP_CheckedListBox.Location = New System.Drawing.Point(6, 6)
        Me.TLP_CheckedListBox.Size = New System.Drawing.Size(420, 90)
        Me.TLP_CheckedListBox.Name = "TLP_CheckedListBox"
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(432, 6)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(300, 90)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.lblPrix.Location = New System.Drawing.Point(6, 102)
        Me.lblPrix.Size = New System.Drawing.Size(80, 22)
        Me.lblPrix.Name = "lblPrix"
        Me.Button_reduire.Location = New System.Drawing.Point(6, 6)
        Me.Button_reduire.Size = New System.Drawing.Size(60, 26)
        Me.Button_reduire.Name = "Button_reduire"
        Me.Button_reduire.Text = "-"
        Me.CheckedListBox.Location = New System.Drawing.Point(72, 6)
        Me.CheckedListBox.Size = New System.Drawing.Size(220, 80)
        Me.CheckedListBox.Name = "CheckedListBox"
        Me.Button_detail.Location = New System.Drawing.Point(298, 6)
        Me.Button_detail.Size = New System.Drawing.Size(60, 26)
        Me.Button_detail.Name = "Button_detail"
        Me.Button_detail.Text = "Détail"
        Me.Button_pharmacie.Location = New System.Drawing.Point(6, 92)
        Me.Button_pharmacie.Size = New System.Drawing.Size(80, 26)
        Me.Button_pharmacie.Name = "Button_pharmacie"
        Me.Button_pharmacie.Text = "Pharmacie"
        Me.CheckBox_ePrescription.Location = New System.Drawing.Point(6, 6)
        Me.CheckBox_ePrescription.Size = New System.Drawing.Size(130, 22)
        Me.CheckBox_ePrescription.Name = "CheckBox_ePrescription"
        Me.CheckBox_ePrescription.Text = "e-Prescription"
        Me.CheckBox_DMP.Location = New System.Drawing.Point(142, 6)
        Me.CheckBox_DMP.Size = New System.Drawing.Size(130, 22)
        Me.CheckBox_DMP.Name = "CheckBox_DMP"
        Me.CheckBox_DMP.Text = "DMP"
        Me.btMsSante.Location = New System.Drawing.Point(6, 34)
        Me.btMsSante.Size = New System.Drawing.Size(90, 26)
        Me.btMsSante.Name = "btMsSante"
        Me.btMsSante.Text = "MSSanté"
        Me.lblConsentement.Location = New System.Drawing.Point(102, 34)
        Me.lblConsentement.Size = New System.Drawing.Size(110, 20)
        Me.lblConsentement.Name = "lblConsentement"
        Me.lblConsentement.Text = "Consentement"
        Me.Label_pharmacieHabilitee.Location = New System.Drawing.Point(218, 34)
        Me.Label_pharmacieHabilitee.Size = New System.Drawing.Size(110, 20)
        Me.Label_pharmacieHabilitee.Name = "Label_pharmacieHabilitee"
        Me.Label_pharmacieHabilitee.Text = ""
        Me.BtOrdoType.Location = New System.Drawing.Point(6, 6)
        Me.BtOrdoType.Size = New System.Drawing.Size(110, 26)
        Me.BtOrdoType.Name = "BtOrdoType"
        Me.BtOrdoType.Text = "Ordonnance Type"
        Me.cmbOrdoType.Location = New System.Drawing.Point(6, 38)
        Me.cmbOrdoType.Size = New System.Drawing.Size(180, 22)
        Me.cmbOrdoType.Name = "cmbOrdoType"
        Me.BtPrescripteur.Location = New System.Drawing.Point(6, 6)
        Me.BtPrescripteur.Size = New System.Drawing.Size(110, 26)
        Me.BtPrescripteur.Name = "BtPrescripteur"
        Me.BtPrescripteur.Text = "Prescripteur"
        Me.cmbPresc.Location = New System.Drawing.Point(6, 38)
        Me.cmbPresc.Size = New System.Drawing.Size(180, 22)
        Me.cmbPresc.Name = "cmbPresc"
        Me.ImageListBoutons.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListBoutons.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageListBoutons.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageListBoutons.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageListBoutons.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageListBoutons.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageListBoutons.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageListBoutons.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.g.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_OrdoType.ColumnCount = 2
        Me.TLP_OrdoType.RowCount = 1
        Me.TLB_Prescripteur.ColumnCount = 2
        Me.TLB_Prescripteur.RowCount = 1
        Me.TLP_OrdoType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP_OrdoType.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.TLB_Prescripteur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLB_Prescripteur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.0!))
        Me.BtOrdoType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbOrdoType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtPrescripteur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPresc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP_CheckedListBox.ColumnCount = 4
        Me.TLP_CheckedListBox.RowCount = 1
        Me.Panel1.Height = 96
        Me.Panel2.Height = 100
        Me.tbCalculTaille.Visible = False
        Me.TLP0.Visible = False
        Me.TLP1.Visible = False
        Me.TLP2.Visible = False
        Me.MainMenu1.Visible = False
        Me.CheckedListBox.CheckOnClick = True
        Me.CheckedListBox.Items.AddRange(New Object() {"Urgence", "En rapport avec un accident", "En rapport avec la prévention", "Non substituable"})
        Me.g.AllowUserToAddRows = False
        Me.g.AllowUserToDeleteRows = False
        Me.g.RowHeadersVisible = False
        Me.g.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.g.MultiSelect = False
        Me.g.ReadOnly = True
        Me.g.ContextMenuStrip = Me.Ctxms1
        Me.BtOrdoType.ContextMenuStrip = Me.Ctxm_ordotype
        Me.TimerWarning.Interval = 500
        Me.mnuItem.SetIndex(Me._mnuItem_0, CType(0, Short))
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblDate)
        Me.Panel1.Controls.Add(Me.imgOFF)
        Me.Panel1.Controls.Add(Me.imgON)
        Me.Panel1.Controls.Add(Me.lblLegende)
        Me.Panel1.Controls.Add(Me.tbCalculTaille)
        Me.Panel1.Controls.Add(Me.btnDescendre)
        Me.Panel1.Controls.Add(Me.btnMonter)
        Me.Panel1.Controls.Add(Me.btnSupprimer)
        Me.Panel1.Controls.Add(Me.btnBCB)
        Me.Panel1.Controls.Add(Me.btnVidal)
        Me.Panel1.Controls.Add(Me.btnManuel)
        Me.Panel1.Controls.Add(Me.btnCorbeille)
        Me.Panel1.Controls.Add(Me.btnPathoLigne)
        Me.Panel1.Controls.Add(Me.btnPathoOrdo)
        Me.Panel1.Controls.Add(Me.cbAvecSuppr)
        Me.Panel1.Controls.Add(Me.btnSautLigne)
        Me.Panel1.Controls.Add(Me.btnComment)
        Me.Panel1.Controls.Add(Me.btnModifier)
        Me.Panel1.Controls.Add(Me.cbOrdoStruct)
        Me.Panel1.Controls.Add(Me.btnInfo)
        Me.Panel1.Controls.Add(Me.imgLegende)
        Me.Panel1.Controls.Add(Me.btnEnrOT)
        Me.Panel1.Controls.Add(Me.tbOrdoType)
        Me.Panel1.Controls.Add(Me.TLB_Prescripteur)
        Me.Panel1.Controls.Add(Me.TLP_OrdoType)
        Me.Panel1.Controls.Add(Me._Imagetab_9)
        Me.Panel1.Controls.Add(Me.dtpDateOrdo)
        Me.Controls.Add(Me.g)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TLP2)
        Me.Controls.Add(Me.TLP1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TLP0)
        Me.Panel2.Controls.Add(Me.lblPrix)
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.TLP_CheckedListBox)
        Me.TLP_CheckedListBox.Controls.Add(Me.Button_reduire)
        Me.TLP_CheckedListBox.Controls.Add(Me.CheckedListBox)
        Me.TLP_CheckedListBox.Controls.Add(Me.Button_detail)
        Me.TLP_CheckedListBox.Controls.Add(Me.Button_pharmacie)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBox_ePrescription)
        Me.FlowLayoutPanel1.Controls.Add(Me.CheckBox_DMP)
        Me.FlowLayoutPanel1.Controls.Add(Me.btMsSante)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblConsentement)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label_pharmacieHabilitee)
        Me.TLP_OrdoType.Controls.Add(Me.BtOrdoType)
        Me.TLP_OrdoType.Controls.Add(Me.cmbOrdoType)
        Me.TLB_Prescripteur.Controls.Add(Me.BtPrescripteur)
        Me.TLB_Prescripteur.Controls.Add(Me.cmbPresc)
        Me.Controls.Add(Me.MainMenu1)
        Me.g.BringToFront()
        Me.Name = "OrdoStruct"
        Me.Size = New System.Drawing.Size(800, 500)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
