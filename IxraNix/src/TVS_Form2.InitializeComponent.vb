' InitializeComponent of TVS_Form2: the controls that its code declares and uses, laid out here.
Partial Class TVS_Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent sets this to a new Container before it creates any control.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabStrip1 = New System.Windows.Forms.TabControl()
        Me._TabStrip1_TabPage0 = New System.Windows.Forms.TabPage()
        Me._TabStrip1_TabPage1 = New System.Windows.Forms.TabPage()
        Me._TabStrip1_TabPage2 = New System.Windows.Forms.TabPage()
        Me._TabStrip1_TabPage3 = New System.Windows.Forms.TabPage()
        Me._TabStrip1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.label_nomcommercial = New System.Windows.Forms.Label()
        Me.Label_designation = New System.Windows.Forms.Label()
        Me.Label_cip = New System.Windows.Forms.Label()
        Me.Label_dosage = New System.Windows.Forms.Label()
        Me.Label_formegalenique = New System.Windows.Forms.Label()
        Me.Label_laboratoire = New System.Windows.Forms.Label()
        Me.Label_liste = New System.Windows.Forms.Label()
        Me.Label_nombre = New System.Windows.Forms.Label()
        Me.Label_prix = New System.Windows.Forms.Label()
        Me.Labelprixprise = New System.Windows.Forms.Label()
        Me.Label_taux = New System.Windows.Forms.Label()
        Me.Label_agrement = New System.Windows.Forms.Label()
        Me.Label_HOP1 = New System.Windows.Forms.Label()
        Me.Label_HOP2 = New System.Windows.Forms.Label()
        Me.Label_rmo = New System.Windows.Forms.Label()
        Me.Label_niveaugrav = New System.Windows.Forms.Label()
        Me.Check_p_actif = New System.Windows.Forms.CheckBox()
        Me.Comboclass = New System.Windows.Forms.ComboBox()
        Me._Check1_0 = New System.Windows.Forms.CheckBox()
        Me._Check1_1 = New System.Windows.Forms.CheckBox()
        Me._Check1_2 = New System.Windows.Forms.CheckBox()
        Me._Check1_3 = New System.Windows.Forms.CheckBox()
        Me._Check1_4 = New System.Windows.Forms.CheckBox()
        Me._Check1_5 = New System.Windows.Forms.CheckBox()
        Me._Check1_6 = New System.Windows.Forms.CheckBox()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.Text_conduite = New System.Windows.Forms.TextBox()
        Me.text_risque = New System.Windows.Forms.TextBox()
        Me.WBmonographie = New System.Windows.Forms.WebBrowser()
        Me.WBindications = New System.Windows.Forms.WebBrowser()
        Me.WBposologies = New System.Windows.Forms.WebBrowser()
        Me.WBrmo = New System.Windows.Forms.WebBrowser()
        Me.WBZoom = New System.Windows.Forms.WebBrowser()
        Me.Web2 = New System.Windows.Forms.WebBrowser()
        Me.Bt_imprimer = New System.Windows.Forms.Button()
        Me.Bt_fermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TabStrip1.Location = New System.Drawing.Point(6, 6)
        Me.TabStrip1.Size = New System.Drawing.Size(780, 520)
        Me.TabStrip1.Name = "TabStrip1"
        Me.Bt_imprimer.Location = New System.Drawing.Point(6, 532)
        Me.Bt_imprimer.Size = New System.Drawing.Size(90, 26)
        Me.Bt_imprimer.Name = "Bt_imprimer"
        Me.Bt_imprimer.Text = "Imprimer"
        Me.Bt_fermer.Location = New System.Drawing.Point(102, 532)
        Me.Bt_fermer.Size = New System.Drawing.Size(90, 26)
        Me.Bt_fermer.Name = "Bt_fermer"
        Me.Bt_fermer.Text = "Fermer"
        Me._TabStrip1_TabPage0.Name = "_TabStrip1_TabPage0"
        Me._TabStrip1_TabPage0.Text = "Produit"
        Me._TabStrip1_TabPage0.UseVisualStyleBackColor = True
        Me._TabStrip1_TabPage1.Name = "_TabStrip1_TabPage1"
        Me._TabStrip1_TabPage1.Text = "Monographie"
        Me._TabStrip1_TabPage1.UseVisualStyleBackColor = True
        Me._TabStrip1_TabPage2.Name = "_TabStrip1_TabPage2"
        Me._TabStrip1_TabPage2.Text = "Indications"
        Me._TabStrip1_TabPage2.UseVisualStyleBackColor = True
        Me._TabStrip1_TabPage3.Name = "_TabStrip1_TabPage3"
        Me._TabStrip1_TabPage3.Text = "Composition"
        Me._TabStrip1_TabPage3.UseVisualStyleBackColor = True
        Me._TabStrip1_TabPage4.Name = "_TabStrip1_TabPage4"
        Me._TabStrip1_TabPage4.Text = "Contre-indications"
        Me._TabStrip1_TabPage4.UseVisualStyleBackColor = True
        Me.label_nomcommercial.Location = New System.Drawing.Point(6, 6)
        Me.label_nomcommercial.Size = New System.Drawing.Size(700, 20)
        Me.label_nomcommercial.Name = "label_nomcommercial"
        Me.label_nomcommercial.Text = "label_nomcommercial"
        Me.Label_designation.Location = New System.Drawing.Point(6, 32)
        Me.Label_designation.Size = New System.Drawing.Size(700, 20)
        Me.Label_designation.Name = "Label_designation"
        Me.Label_designation.Text = "Label_designation"
        Me.Label_cip.Location = New System.Drawing.Point(6, 58)
        Me.Label_cip.Size = New System.Drawing.Size(110, 20)
        Me.Label_cip.Name = "Label_cip"
        Me.Label_cip.Text = "Label_cip"
        Me.Label_dosage.Location = New System.Drawing.Point(122, 58)
        Me.Label_dosage.Size = New System.Drawing.Size(110, 20)
        Me.Label_dosage.Name = "Label_dosage"
        Me.Label_dosage.Text = "Label_dosage"
        Me.Label_formegalenique.Location = New System.Drawing.Point(238, 58)
        Me.Label_formegalenique.Size = New System.Drawing.Size(110, 20)
        Me.Label_formegalenique.Name = "Label_formegalenique"
        Me.Label_formegalenique.Text = "Label_formegalenique"
        Me.Label_laboratoire.Location = New System.Drawing.Point(354, 58)
        Me.Label_laboratoire.Size = New System.Drawing.Size(110, 20)
        Me.Label_laboratoire.Name = "Label_laboratoire"
        Me.Label_laboratoire.Text = "Label_laboratoire"
        Me.Label_liste.Location = New System.Drawing.Point(470, 58)
        Me.Label_liste.Size = New System.Drawing.Size(110, 20)
        Me.Label_liste.Name = "Label_liste"
        Me.Label_liste.Text = "Label_liste"
        Me.Label_nombre.Location = New System.Drawing.Point(586, 58)
        Me.Label_nombre.Size = New System.Drawing.Size(110, 20)
        Me.Label_nombre.Name = "Label_nombre"
        Me.Label_nombre.Text = "Label_nombre"
        Me.Label_prix.Location = New System.Drawing.Point(6, 84)
        Me.Label_prix.Size = New System.Drawing.Size(110, 20)
        Me.Label_prix.Name = "Label_prix"
        Me.Label_prix.Text = "Label_prix"
        Me.Labelprixprise.Location = New System.Drawing.Point(122, 84)
        Me.Labelprixprise.Size = New System.Drawing.Size(110, 20)
        Me.Labelprixprise.Name = "Labelprixprise"
        Me.Labelprixprise.Text = "Labelprixprise"
        Me.Label_taux.Location = New System.Drawing.Point(238, 84)
        Me.Label_taux.Size = New System.Drawing.Size(110, 20)
        Me.Label_taux.Name = "Label_taux"
        Me.Label_taux.Text = "Label_taux"
        Me.Label_agrement.Location = New System.Drawing.Point(354, 84)
        Me.Label_agrement.Size = New System.Drawing.Size(110, 20)
        Me.Label_agrement.Name = "Label_agrement"
        Me.Label_agrement.Text = "Label_agrement"
        Me.Label_HOP1.Location = New System.Drawing.Point(470, 84)
        Me.Label_HOP1.Size = New System.Drawing.Size(110, 20)
        Me.Label_HOP1.Name = "Label_HOP1"
        Me.Label_HOP1.Text = "HOP"
        Me.Label_HOP2.Location = New System.Drawing.Point(586, 84)
        Me.Label_HOP2.Size = New System.Drawing.Size(110, 20)
        Me.Label_HOP2.Name = "Label_HOP2"
        Me.Label_HOP2.Text = "HOP"
        Me.Label_rmo.Location = New System.Drawing.Point(6, 110)
        Me.Label_rmo.Size = New System.Drawing.Size(110, 20)
        Me.Label_rmo.Name = "Label_rmo"
        Me.Label_rmo.Text = "RMO"
        Me.List1.Location = New System.Drawing.Point(122, 110)
        Me.List1.Size = New System.Drawing.Size(200, 120)
        Me.List1.Name = "List1"
        Me.Label_niveaugrav.Location = New System.Drawing.Point(6, 6)
        Me.Label_niveaugrav.Size = New System.Drawing.Size(110, 20)
        Me.Label_niveaugrav.Name = "Label_niveaugrav"
        Me.Label_niveaugrav.Text = "Label_niveaugrav"
        Me.ListView5.Location = New System.Drawing.Point(122, 6)
        Me.ListView5.Size = New System.Drawing.Size(400, 200)
        Me.ListView5.Name = "ListView5"
        Me.Text_conduite.Location = New System.Drawing.Point(6, 212)
        Me.Text_conduite.Size = New System.Drawing.Size(370, 60)
        Me.Text_conduite.Name = "Text_conduite"
        Me.text_risque.Location = New System.Drawing.Point(382, 212)
        Me.text_risque.Size = New System.Drawing.Size(370, 60)
        Me.text_risque.Name = "text_risque"
        Me.Web2.Location = New System.Drawing.Point(6, 278)
        Me.Web2.Size = New System.Drawing.Size(760, 300)
        Me.Web2.Name = "Web2"
        Me.Check_p_actif.Location = New System.Drawing.Point(6, 6)
        Me.Check_p_actif.Size = New System.Drawing.Size(130, 22)
        Me.Check_p_actif.Name = "Check_p_actif"
        Me.Check_p_actif.Text = "Principes actifs"
        Me.Comboclass.Location = New System.Drawing.Point(142, 6)
        Me.Comboclass.Size = New System.Drawing.Size(160, 22)
        Me.Comboclass.Name = "Comboclass"
        Me._Check1_0.Location = New System.Drawing.Point(308, 6)
        Me._Check1_0.Size = New System.Drawing.Size(130, 22)
        Me._Check1_0.Name = "_Check1_0"
        Me._Check1_0.Text = "Médicaments"
        Me._Check1_1.Location = New System.Drawing.Point(444, 6)
        Me._Check1_1.Size = New System.Drawing.Size(130, 22)
        Me._Check1_1.Name = "_Check1_1"
        Me._Check1_1.Text = "Cosmétiques"
        Me._Check1_2.Location = New System.Drawing.Point(580, 6)
        Me._Check1_2.Size = New System.Drawing.Size(130, 22)
        Me._Check1_2.Name = "_Check1_2"
        Me._Check1_2.Text = "Injectables"
        Me._Check1_3.Location = New System.Drawing.Point(6, 34)
        Me._Check1_3.Size = New System.Drawing.Size(130, 22)
        Me._Check1_3.Name = "_Check1_3"
        Me._Check1_3.Text = "Parapharmacie"
        Me._Check1_4.Location = New System.Drawing.Point(142, 34)
        Me._Check1_4.Size = New System.Drawing.Size(130, 22)
        Me._Check1_4.Name = "_Check1_4"
        Me._Check1_4.Text = "Dispositifs médicaux"
        Me._Check1_5.Location = New System.Drawing.Point(278, 34)
        Me._Check1_5.Size = New System.Drawing.Size(130, 22)
        Me._Check1_5.Name = "_Check1_5"
        Me._Check1_5.Text = "Salon"
        Me._Check1_6.Location = New System.Drawing.Point(414, 34)
        Me._Check1_6.Size = New System.Drawing.Size(130, 22)
        Me._Check1_6.Name = "_Check1_6"
        Me._Check1_6.Text = "Els"
        Me._Option1_0.Location = New System.Drawing.Point(550, 34)
        Me._Option1_0.Size = New System.Drawing.Size(130, 22)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.Text = "Produits"
        Me._Option1_1.Location = New System.Drawing.Point(6, 62)
        Me._Option1_1.Size = New System.Drawing.Size(130, 22)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.Text = "Substances"
        Me.ListView1.Location = New System.Drawing.Point(142, 62)
        Me.ListView1.Size = New System.Drawing.Size(400, 200)
        Me.ListView1.Name = "ListView1"
        Me.ListView3.Location = New System.Drawing.Point(6, 268)
        Me.ListView3.Size = New System.Drawing.Size(400, 200)
        Me.ListView3.Name = "ListView3"
        Me.ListView4.Location = New System.Drawing.Point(6, 474)
        Me.ListView4.Size = New System.Drawing.Size(400, 200)
        Me.ListView4.Name = "ListView4"
        Me.TreeView1.Location = New System.Drawing.Point(412, 474)
        Me.TreeView1.Size = New System.Drawing.Size(250, 200)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView2.Location = New System.Drawing.Point(6, 680)
        Me.TreeView2.Size = New System.Drawing.Size(250, 200)
        Me.TreeView2.Name = "TreeView2"
        Me.WBmonographie.Location = New System.Drawing.Point(6, 6)
        Me.WBmonographie.Size = New System.Drawing.Size(370, 460)
        Me.WBmonographie.Name = "WBmonographie"
        Me.WBZoom.Location = New System.Drawing.Point(382, 6)
        Me.WBZoom.Size = New System.Drawing.Size(370, 460)
        Me.WBZoom.Name = "WBZoom"
        Me.WBindications.Location = New System.Drawing.Point(6, 6)
        Me.WBindications.Size = New System.Drawing.Size(250, 460)
        Me.WBindications.Name = "WBindications"
        Me.WBposologies.Location = New System.Drawing.Point(262, 6)
        Me.WBposologies.Size = New System.Drawing.Size(250, 460)
        Me.WBposologies.Name = "WBposologies"
        Me.WBrmo.Location = New System.Drawing.Point(518, 6)
        Me.WBrmo.Size = New System.Drawing.Size(250, 460)
        Me.WBrmo.Name = "WBrmo"
        Me.TabStrip1.Size = New System.Drawing.Size(780, 520)
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Columns.Add("", 300)
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ListView3.Columns.Add("", 300)
        Me.ListView4.View = System.Windows.Forms.View.Details
        Me.ListView4.Columns.Add("", 300)
        Me.ListView5.View = System.Windows.Forms.View.Details
        Me.ListView5.Columns.Add("", 300)
        Me.Text_conduite.Multiline = True
        Me.text_risque.Multiline = True
        Me.Controls.Add(Me.Bt_fermer)
        Me.Controls.Add(Me.Bt_imprimer)
        Me.Controls.Add(Me.TabStrip1)
        Me.TabStrip1.Controls.Add(Me._TabStrip1_TabPage4)
        Me.TabStrip1.Controls.Add(Me._TabStrip1_TabPage3)
        Me.TabStrip1.Controls.Add(Me._TabStrip1_TabPage2)
        Me.TabStrip1.Controls.Add(Me._TabStrip1_TabPage1)
        Me.TabStrip1.Controls.Add(Me._TabStrip1_TabPage0)
        Me._TabStrip1_TabPage0.Controls.Add(Me.List1)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_rmo)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_HOP2)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_HOP1)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_agrement)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_taux)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Labelprixprise)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_prix)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_nombre)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_liste)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_laboratoire)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_formegalenique)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_dosage)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_cip)
        Me._TabStrip1_TabPage0.Controls.Add(Me.Label_designation)
        Me._TabStrip1_TabPage0.Controls.Add(Me.label_nomcommercial)
        Me._TabStrip1_TabPage4.Controls.Add(Me.Web2)
        Me._TabStrip1_TabPage4.Controls.Add(Me.text_risque)
        Me._TabStrip1_TabPage4.Controls.Add(Me.Text_conduite)
        Me._TabStrip1_TabPage4.Controls.Add(Me.ListView5)
        Me._TabStrip1_TabPage4.Controls.Add(Me.Label_niveaugrav)
        Me._TabStrip1_TabPage3.Controls.Add(Me.TreeView2)
        Me._TabStrip1_TabPage3.Controls.Add(Me.TreeView1)
        Me._TabStrip1_TabPage3.Controls.Add(Me.ListView4)
        Me._TabStrip1_TabPage3.Controls.Add(Me.ListView3)
        Me._TabStrip1_TabPage3.Controls.Add(Me.ListView1)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Option1_1)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Option1_0)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Check1_6)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Check1_5)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Check1_4)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Check1_3)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Check1_2)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Check1_1)
        Me._TabStrip1_TabPage3.Controls.Add(Me._Check1_0)
        Me._TabStrip1_TabPage3.Controls.Add(Me.Comboclass)
        Me._TabStrip1_TabPage3.Controls.Add(Me.Check_p_actif)
        Me._TabStrip1_TabPage1.Controls.Add(Me.WBZoom)
        Me._TabStrip1_TabPage1.Controls.Add(Me.WBmonographie)
        Me._TabStrip1_TabPage2.Controls.Add(Me.WBrmo)
        Me._TabStrip1_TabPage2.Controls.Add(Me.WBposologies)
        Me._TabStrip1_TabPage2.Controls.Add(Me.WBindications)
        Me.Name = "TVS_Form2"
        Me.ClientSize = New System.Drawing.Size(800, 580)
        Me.Text = "Vidal"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
