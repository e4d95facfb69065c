' InitializeComponent of S_RechercheDictionnaire: the controls that its code declares and uses, laid out here.
Partial Class S_RechercheDictionnaire
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblCateg = New System.Windows.Forms.Label()
        Me.btnMonter = New System.Windows.Forms.Button()
        Me.btnSupprimer = New System.Windows.Forms.Button()
        Me.btnAjouter = New System.Windows.Forms.Button()
        Me.SSTabCateg = New System.Windows.Forms.TabControl()
        Me._SSTabCateg_TabPage0 = New System.Windows.Forms.TabPage()
        Me._SSTabCateg_TabPage1 = New System.Windows.Forms.TabPage()
        Me._SSTabCateg_TabPage2 = New System.Windows.Forms.TabPage()
        Me.SSTabRech = New System.Windows.Forms.TabControl()
        Me._SSTabRech_TabPage0 = New System.Windows.Forms.TabPage()
        Me._SSTabRech_TabPage1 = New System.Windows.Forms.TabPage()
        Me._lblRechDe_1 = New System.Windows.Forms.Label()
        Me._lblDans_1 = New System.Windows.Forms.Label()
        Me._SSTabRech_TabPage2 = New System.Windows.Forms.TabPage()
        Me._SSTabRech_TabPage3 = New System.Windows.Forms.TabPage()
        Me.cbAvecSupPat = New System.Windows.Forms.CheckBox()
        Me._SSTabRech_TabPage4 = New System.Windows.Forms.TabPage()
        Me.cbAvecSupOrdo = New System.Windows.Forms.CheckBox()
        Me.tbRech = New System.Windows.Forms.TextBox()
        Me.cmbDico = New System.Windows.Forms.ComboBox()
        Me.lblRech = New System.Windows.Forms.Label()
        Me.btnDescendre = New System.Windows.Forms.Button()
        Me.ListeRecherche = New System.Windows.Forms.ListView()
        Me.mnucategID = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucategMonter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucategDescendre = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucategSupprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucateg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRechID = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRechAjouter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRechSupprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRech = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnAnnuler = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.PTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblDans = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblRechDe = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Liste = New System.Windows.Forms.TreeView()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TLP2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TLP3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cbIntegrerCode = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        Me.mnucategID.Name = "mnucategID"
        Me.mnucategID.Text = "Identifiant"
        Me.mnucategMonter.Name = "mnucategMonter"
        Me.mnucategMonter.Text = "Monter"
        Me.mnucategDescendre.Name = "mnucategDescendre"
        Me.mnucategDescendre.Text = "Descendre"
        Me.mnucategSupprimer.Name = "mnucategSupprimer"
        Me.mnucategSupprimer.Text = "Supprimer"
        Me.mnucateg.Name = "mnucateg"
        Me.mnucateg.Text = "Catégorie"
        Me.mnuRechID.Name = "mnuRechID"
        Me.mnuRechID.Text = "Identifiant"
        Me.mnuRechAjouter.Name = "mnuRechAjouter"
        Me.mnuRechAjouter.Text = "Ajouter"
        Me.mnuRechSupprimer.Name = "mnuRechSupprimer"
        Me.mnuRechSupprimer.Text = "Supprimer"
        Me.mnuRech.Name = "mnuRech"
        Me.mnuRech.Text = "Recherche"
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRech, Me.mnucateg})
        Me.MainMenu1.Name = "MainMenu1"
        Me.mnuRech.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRechID, Me.mnuRechAjouter, Me.mnuRechSupprimer})
        Me.mnucateg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucategID, Me.mnucategMonter, Me.mnucategDescendre, Me.mnucategSupprimer})
        Me.lblCateg.Location = New System.Drawing.Point(6, 6)
        Me.lblCateg.Size = New System.Drawing.Size(200, 20)
        Me.lblCateg.Name = "lblCateg"
        Me.lblCateg.Text = ""
        Me.btnMonter.Location = New System.Drawing.Point(212, 6)
        Me.btnMonter.Size = New System.Drawing.Size(90, 26)
        Me.btnMonter.Name = "btnMonter"
        Me.btnMonter.Text = "Monter"
        Me.btnSupprimer.Location = New System.Drawing.Point(308, 6)
        Me.btnSupprimer.Size = New System.Drawing.Size(90, 26)
        Me.btnSupprimer.Name = "btnSupprimer"
        Me.btnSupprimer.Text = "Supprimer"
        Me.btnAjouter.Location = New System.Drawing.Point(404, 6)
        Me.btnAjouter.Size = New System.Drawing.Size(90, 26)
        Me.btnAjouter.Name = "btnAjouter"
        Me.btnAjouter.Text = "Ajouter"
        Me.btnDescendre.Location = New System.Drawing.Point(500, 6)
        Me.btnDescendre.Size = New System.Drawing.Size(90, 26)
        Me.btnDescendre.Name = "btnDescendre"
        Me.btnDescendre.Text = "Descendre"
        Me.btnAnnuler.Location = New System.Drawing.Point(596, 6)
        Me.btnAnnuler.Size = New System.Drawing.Size(90, 26)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Text = "Annuler"
        Me.btnEnregistrer.Location = New System.Drawing.Point(692, 6)
        Me.btnEnregistrer.Size = New System.Drawing.Size(90, 26)
        Me.btnEnregistrer.Name = "btnEnregistrer"
        Me.btnEnregistrer.Text = "Enregistrer"
        Me.cbIntegrerCode.Location = New System.Drawing.Point(6, 38)
        Me.cbIntegrerCode.Size = New System.Drawing.Size(150, 22)
        Me.cbIntegrerCode.Name = "cbIntegrerCode"
        Me.cbIntegrerCode.Text = "Intégrer le code"
        Me.SSTabCateg.Name = "SSTabCateg"
        Me.Liste.Name = "Liste"
        Me._SSTabCateg_TabPage0.Name = "_SSTabCateg_TabPage0"
        Me._SSTabCateg_TabPage0.Text = "Pathologies"
        Me._SSTabCateg_TabPage0.UseVisualStyleBackColor = True
        Me._SSTabCateg_TabPage1.Name = "_SSTabCateg_TabPage1"
        Me._SSTabCateg_TabPage1.Text = "Substances"
        Me._SSTabCateg_TabPage1.UseVisualStyleBackColor = True
        Me._SSTabCateg_TabPage2.Name = "_SSTabCateg_TabPage2"
        Me._SSTabCateg_TabPage2.Text = "Tout"
        Me._SSTabCateg_TabPage2.UseVisualStyleBackColor = True
        Me.SSTabRech.Name = "SSTabRech"
        Me.ListeRecherche.Name = "ListeRecherche"
        Me.Panel1.Name = "Panel1"
        Me._SSTabRech_TabPage0.Name = "_SSTabRech_TabPage0"
        Me._SSTabRech_TabPage0.Text = "BCB"
        Me._SSTabRech_TabPage0.UseVisualStyleBackColor = True
        Me._SSTabRech_TabPage1.Name = "_SSTabRech_TabPage1"
        Me._SSTabRech_TabPage1.Text = "Vidal"
        Me._SSTabRech_TabPage1.UseVisualStyleBackColor = True
        Me._SSTabRech_TabPage2.Name = "_SSTabRech_TabPage2"
        Me._SSTabRech_TabPage2.Text = "Dictionnaire"
        Me._SSTabRech_TabPage2.UseVisualStyleBackColor = True
        Me._SSTabRech_TabPage3.Name = "_SSTabRech_TabPage3"
        Me._SSTabRech_TabPage3.Text = "Patient"
        Me._SSTabRech_TabPage3.UseVisualStyleBackColor = True
        Me._SSTabRech_TabPage4.Name = "_SSTabRech_TabPage4"
        Me._SSTabRech_TabPage4.Text = "Ordonnances"
        Me._SSTabRech_TabPage4.UseVisualStyleBackColor = True
        Me._lblRechDe_1.Location = New System.Drawing.Point(6, 6)
        Me._lblRechDe_1.Size = New System.Drawing.Size(110, 20)
        Me._lblRechDe_1.Name = "_lblRechDe_1"
        Me._lblRechDe_1.Text = ""
        Me._lblDans_1.Location = New System.Drawing.Point(122, 6)
        Me._lblDans_1.Size = New System.Drawing.Size(110, 20)
        Me._lblDans_1.Name = "_lblDans_1"
        Me._lblDans_1.Text = ""
        Me.cbAvecSupPat.Location = New System.Drawing.Point(6, 6)
        Me.cbAvecSupPat.Size = New System.Drawing.Size(130, 22)
        Me.cbAvecSupPat.Name = "cbAvecSupPat"
        Me.cbAvecSupPat.Text = "Avec supprimés"
        Me.cbAvecSupOrdo.Location = New System.Drawing.Point(6, 6)
        Me.cbAvecSupOrdo.Size = New System.Drawing.Size(130, 22)
        Me.cbAvecSupOrdo.Name = "cbAvecSupOrdo"
        Me.cbAvecSupOrdo.Text = "Avec supprimés"
        Me.tbRech.Location = New System.Drawing.Point(6, 6)
        Me.tbRech.Size = New System.Drawing.Size(200, 22)
        Me.tbRech.Name = "tbRech"
        Me.cmbDico.Location = New System.Drawing.Point(212, 6)
        Me.cmbDico.Size = New System.Drawing.Size(120, 22)
        Me.cmbDico.Name = "cmbDico"
        Me.lblRech.Location = New System.Drawing.Point(338, 6)
        Me.lblRech.Size = New System.Drawing.Size(80, 20)
        Me.lblRech.Name = "lblRech"
        Me.lblRech.Text = "Rechercher"
        Me.TLP2.Location = New System.Drawing.Point(6, 6)
        Me.TLP2.Size = New System.Drawing.Size(10, 10)
        Me.TLP2.Name = "TLP2"
        Me.Panel3.Location = New System.Drawing.Point(22, 6)
        Me.Panel3.Size = New System.Drawing.Size(10, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel2.Location = New System.Drawing.Point(38, 6)
        Me.Panel2.Size = New System.Drawing.Size(10, 10)
        Me.Panel2.Name = "Panel2"
        Me.TLP3.Location = New System.Drawing.Point(54, 6)
        Me.TLP3.Size = New System.Drawing.Size(10, 10)
        Me.TLP3.Name = "TLP3"
        Me.TLP1.Location = New System.Drawing.Point(70, 6)
        Me.TLP1.Size = New System.Drawing.Size(10, 10)
        Me.TLP1.Name = "TLP1"
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.Panel4.Name = "Panel4"
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SSTabRech.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListeRecherche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTabCateg.Dock = System.Windows.Forms.DockStyle.Top
        Me.Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.Height = 34
        Me.SSTabRech.Height = 60
        Me.SSTabCateg.Height = 26
        Me.Panel4.Height = 40
        Me.SplitContainer1.SplitterDistance = 420
        Me.ListeRecherche.View = System.Windows.Forms.View.Details
        Me.ListeRecherche.FullRowSelect = True
        Me.ListeRecherche.HideSelection = False
        Me.Liste.ImageList = Me.ImageList1
        Me.Liste.HideSelection = False
        Me.ListeRecherche.ContextMenuStrip = Me.MainMenu1
        Me.PTimer.Interval = 500
        Me.TLP1.Visible = False
        Me.TLP2.Visible = False
        Me.TLP3.Visible = False
        Me.Panel2.Visible = False
        Me.Panel3.Visible = False
        Me._SSTabRech_TabPage0.Tag = 0
        Me._SSTabRech_TabPage1.Tag = 1
        Me._SSTabRech_TabPage2.Tag = 2
        Me._SSTabRech_TabPage3.Tag = 3
        Me._SSTabRech_TabPage4.Tag = 4
        Me._SSTabCateg_TabPage0.Tag = 0
        Me._SSTabCateg_TabPage1.Tag = 1
        Me._SSTabCateg_TabPage2.Tag = 2
        Me.lblDans.SetIndex(Me._lblDans_1, CType(1, Short))
        Me.lblRechDe.SetIndex(Me._lblRechDe_1, CType(1, Short))
        Me.Panel4.Controls.Add(Me.cbIntegrerCode)
        Me.Panel4.Controls.Add(Me.btnEnregistrer)
        Me.Panel4.Controls.Add(Me.btnAnnuler)
        Me.Panel4.Controls.Add(Me.btnDescendre)
        Me.Panel4.Controls.Add(Me.btnAjouter)
        Me.Panel4.Controls.Add(Me.btnSupprimer)
        Me.Panel4.Controls.Add(Me.btnMonter)
        Me.Panel4.Controls.Add(Me.lblCateg)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Liste)
        Me.SplitContainer1.Panel2.Controls.Add(Me.SSTabCateg)
        Me.SSTabCateg.Controls.Add(Me._SSTabCateg_TabPage2)
        Me.SSTabCateg.Controls.Add(Me._SSTabCateg_TabPage1)
        Me.SSTabCateg.Controls.Add(Me._SSTabCateg_TabPage0)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListeRecherche)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SSTabRech)
        Me.SSTabRech.Controls.Add(Me._SSTabRech_TabPage4)
        Me.SSTabRech.Controls.Add(Me._SSTabRech_TabPage3)
        Me.SSTabRech.Controls.Add(Me._SSTabRech_TabPage2)
        Me.SSTabRech.Controls.Add(Me._SSTabRech_TabPage1)
        Me.SSTabRech.Controls.Add(Me._SSTabRech_TabPage0)
        Me._SSTabRech_TabPage1.Controls.Add(Me._lblDans_1)
        Me._SSTabRech_TabPage1.Controls.Add(Me._lblRechDe_1)
        Me._SSTabRech_TabPage3.Controls.Add(Me.cbAvecSupPat)
        Me._SSTabRech_TabPage4.Controls.Add(Me.cbAvecSupOrdo)
        Me.Panel1.Controls.Add(Me.lblRech)
        Me.Panel1.Controls.Add(Me.cmbDico)
        Me.Panel1.Controls.Add(Me.tbRech)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.TLP1)
        Me.Controls.Add(Me.TLP3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TLP2)
        Me.ListeRecherche.BringToFront()
        Me.Liste.BringToFront()
        Me.SplitContainer1.BringToFront()
        Me.Name = "S_RechercheDictionnaire"
        Me.ClientSize = New System.Drawing.Size(860, 600)
        Me.Text = "Recherche dans les dictionnaires"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
