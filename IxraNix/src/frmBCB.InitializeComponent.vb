' InitializeComponent of frmBCB: the controls that its code declares and uses, laid out here.
Partial Class frmBCB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created first in InitializeComponent so the timers, image lists and VB6 control arrays can
    ''' be registered with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RbtnCommentaire = New System.Windows.Forms.Button()
        Me.RtbPosoDec = New System.Windows.Forms.TextBox()
        Me.RbtnInfoPoso = New System.Windows.Forms.Button()
        Me.RbtnMono = New System.Windows.Forms.Button()
        Me.RbtnIPC = New System.Windows.Forms.Button()
        Me.RbtnDoc = New System.Windows.Forms.Button()
        Me.RbtnAjout = New System.Windows.Forms.Button()
        Me.RarboPoso = New System.Windows.Forms.TreeView()
        Me.RbtnFermer = New System.Windows.Forms.Button()
        Me.RbtnAjoutQuit = New System.Windows.Forms.Button()
        Me.RlblProduit = New System.Windows.Forms.Label()
        Me.RbtnInfo = New System.Windows.Forms.Button()
        Me.RbtnArbo = New System.Windows.Forms.Button()
        Me.Rarbo = New System.Windows.Forms.TreeView()
        Me.Rliste = New System.Windows.Forms.DataGridView()
        Me.RcmbEtendue = New System.Windows.Forms.ComboBox()
        Me.RtbRech = New System.Windows.Forms.TextBox()
        Me.RcbAvecHosp = New System.Windows.Forms.CheckBox()
        Me.RcbAvecSuppr = New System.Windows.Forms.CheckBox()
        Me.RcmbTypeRech = New System.Windows.Forms.ComboBox()
        Me.Rarbo2 = New System.Windows.Forms.TreeView()
        Me.RlblNbProd = New System.Windows.Forms.Label()
        Me.RlblDans = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Frame_3 = New System.Windows.Forms.GroupBox()
        Me.Frame = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.RbtnSupprPosoArray = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Rcb = New Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray(Me.components)
        Me.Rtb = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.VbtnIPC = New System.Windows.Forms.Button()
        Me.VbtnSurdosage = New System.Windows.Forms.Button()
        Me.VbtnAllergies = New System.Windows.Forms.Button()
        Me.VbtnCIgrossesse = New System.Windows.Forms.Button()
        Me.VbtnCIpe = New System.Windows.Forms.Button()
        Me.VbtnCIci = New System.Windows.Forms.Button()
        Me.VbtnInteractions = New System.Windows.Forms.Button()
        Me.OlblPrix = New System.Windows.Forms.TextBox()
        Me.Oliste = New System.Windows.Forms.RichTextBox()
        Me.ObtnFermer = New System.Windows.Forms.Button()
        Me.ObtnMono = New System.Windows.Forms.Button()
        Me.ObtnModifier = New System.Windows.Forms.Button()
        Me.ObtnSupprimer = New System.Windows.Forms.Button()
        Me.ObtnSupprimerTout = New System.Windows.Forms.Button()
        Me.ObtnLibre = New System.Windows.Forms.Button()
        Me.ObtnAjouter = New System.Windows.Forms.Button()
        Me._Frame_2 = New System.Windows.Forms.GroupBox()
        Me.Pwarning = New System.Windows.Forms.PictureBox()
        Me.Owarning = New System.Windows.Forms.PictureBox()
        Me.TimerWarning = New System.Windows.Forms.Timer(Me.components)
        Me.IbtnRetour = New System.Windows.Forms.Button()
        Me.RimgLegendePoso = New System.Windows.Forms.PictureBox()
        Me.RimgLegende = New System.Windows.Forms.PictureBox()
        Me.lblInfo = New System.Windows.Forms.TextBox()
        Me.RTimer = New System.Windows.Forms.Timer(Me.components)
        Me.RImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.IWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.Onglet = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me._Onglet_2 = New System.Windows.Forms.Button()
        Me._Onglet_3 = New System.Windows.Forms.Button()
        Me._Onglet_4 = New System.Windows.Forms.Button()
        Me.RcbTriParPrix = New System.Windows.Forms.CheckBox()
        Me._Rtb_8 = New System.Windows.Forms.TextBox()
        Me._RbtnSupprPoso_3 = New System.Windows.Forms.Button()
        Me._RbtnSupprPoso_2 = New System.Windows.Forms.Button()
        Me._RbtnSupprPoso_1 = New System.Windows.Forms.Button()
        Me._RbtnSupprPoso_0 = New System.Windows.Forms.Button()
        Me.RcMax = New System.Windows.Forms.CheckBox()
        Me._Rcb_2 = New System.Windows.Forms.ComboBox()
        Me._Rcb_4 = New System.Windows.Forms.ComboBox()
        Me.Rc2 = New System.Windows.Forms.CheckBox()
        Me.Rc1 = New System.Windows.Forms.CheckBox()
        Me._Rcb_5 = New System.Windows.Forms.ComboBox()
        Me._Rtb_7 = New System.Windows.Forms.TextBox()
        Me._Rtb_6 = New System.Windows.Forms.TextBox()
        Me._Rtb_5 = New System.Windows.Forms.TextBox()
        Me._Rtb_4 = New System.Windows.Forms.TextBox()
        Me._Rtb_3 = New System.Windows.Forms.TextBox()
        Me._Rcb_1 = New System.Windows.Forms.ComboBox()
        Me._Rtb_2 = New System.Windows.Forms.TextBox()
        Me._Rtb_1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RlblPar = New System.Windows.Forms.Label()
        Me.RlblTL = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rbtnsmr = New System.Windows.Forms.Button()
        Me.Commandpuis = New System.Windows.Forms.Button()
        Me.CommandET = New System.Windows.Forms.Button()
        Me.Checkperiode3 = New System.Windows.Forms.CheckBox()
        Me.Checkperiode2 = New System.Windows.Forms.CheckBox()
        Me.Checkperiode1 = New System.Windows.Forms.CheckBox()
        Me.RCCommentaire = New System.Windows.Forms.CheckBox()
        Me.Pwarningbis = New System.Windows.Forms.PictureBox()
        Me.TLPposo1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLPposo2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLPposo3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLPposo4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_entete = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_recherche = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TLP_liste_rech = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Ordo_0 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Ordo_3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_Ordo_1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RCBDCI = New System.Windows.Forms.CheckBox()
        Me.CheckBox_nonsubst = New System.Windows.Forms.CheckBox()
        Me.Label_nonsubst = New System.Windows.Forms.Label()
        Me.ComboBox_nonsubst = New System.Windows.Forms.ComboBox()
        Me.CheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.ButtonAutresDetails = New System.Windows.Forms.Button()
        Me.TLP_eprescription = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBox_AvecSuivant = New System.Windows.Forms.CheckBox()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Risque = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ImageRisque = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonRisque = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Rliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.c9, Me.c10, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Risque})
        Me.Column1.Name = "Column1"
        Me.Column1.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Libellé"
        Me.Column3.Name = "Column3"
        Me.Column3.HeaderText = "Prix"
        Me.c9.Name = "c9"
        Me.c9.HeaderText = "Prix unitaire"
        Me.c10.Name = "c10"
        Me.c10.HeaderText = "Remb."
        Me.Column4.Name = "Column4"
        Me.Column4.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.HeaderText = ""
        Me.Risque.Name = "Risque"
        Me.Risque.HeaderText = ""
        Me.Label4.Location = New System.Drawing.Point(6, 6)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Label4"
        Me.Label3.Location = New System.Drawing.Point(122, 6)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Label3"
        Me.Label2.Location = New System.Drawing.Point(238, 6)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Label2"
        Me.RbtnCommentaire.Location = New System.Drawing.Point(354, 6)
        Me.RbtnCommentaire.Size = New System.Drawing.Size(90, 26)
        Me.RbtnCommentaire.Name = "RbtnCommentaire"
        Me.RbtnCommentaire.Text = "Commentaire"
        Me.RtbPosoDec.Location = New System.Drawing.Point(450, 6)
        Me.RtbPosoDec.Size = New System.Drawing.Size(120, 22)
        Me.RtbPosoDec.Name = "RtbPosoDec"
        Me.RbtnInfoPoso.Location = New System.Drawing.Point(576, 6)
        Me.RbtnInfoPoso.Size = New System.Drawing.Size(90, 26)
        Me.RbtnInfoPoso.Name = "RbtnInfoPoso"
        Me.RbtnInfoPoso.Text = "Info poso"
        Me.RbtnMono.Location = New System.Drawing.Point(672, 6)
        Me.RbtnMono.Size = New System.Drawing.Size(90, 26)
        Me.RbtnMono.Name = "RbtnMono"
        Me.RbtnMono.Text = "Monographie"
        Me.RbtnIPC.Location = New System.Drawing.Point(6, 38)
        Me.RbtnIPC.Size = New System.Drawing.Size(90, 26)
        Me.RbtnIPC.Name = "RbtnIPC"
        Me.RbtnIPC.Text = "IPC"
        Me.RbtnDoc.Location = New System.Drawing.Point(102, 38)
        Me.RbtnDoc.Size = New System.Drawing.Size(90, 26)
        Me.RbtnDoc.Name = "RbtnDoc"
        Me.RbtnDoc.Text = "Documents"
        Me.RbtnAjout.Location = New System.Drawing.Point(198, 38)
        Me.RbtnAjout.Size = New System.Drawing.Size(90, 26)
        Me.RbtnAjout.Name = "RbtnAjout"
        Me.RbtnAjout.Text = "&Ajouter"
        Me.RarboPoso.Location = New System.Drawing.Point(294, 38)
        Me.RarboPoso.Size = New System.Drawing.Size(250, 120)
        Me.RarboPoso.Name = "RarboPoso"
        Me.RbtnFermer.Location = New System.Drawing.Point(550, 38)
        Me.RbtnFermer.Size = New System.Drawing.Size(90, 26)
        Me.RbtnFermer.Name = "RbtnFermer"
        Me.RbtnFermer.Text = "Fermer"
        Me.RbtnAjoutQuit.Location = New System.Drawing.Point(646, 38)
        Me.RbtnAjoutQuit.Size = New System.Drawing.Size(90, 26)
        Me.RbtnAjoutQuit.Name = "RbtnAjoutQuit"
        Me.RbtnAjoutQuit.Text = "Ajouter et fermer"
        Me.RlblProduit.Location = New System.Drawing.Point(6, 164)
        Me.RlblProduit.Size = New System.Drawing.Size(500, 20)
        Me.RlblProduit.Name = "RlblProduit"
        Me.RlblProduit.Text = "RlblProduit"
        Me.RbtnInfo.Location = New System.Drawing.Point(512, 164)
        Me.RbtnInfo.Size = New System.Drawing.Size(90, 26)
        Me.RbtnInfo.Name = "RbtnInfo"
        Me.RbtnInfo.Text = "Info"
        Me.RbtnArbo.Location = New System.Drawing.Point(608, 164)
        Me.RbtnArbo.Size = New System.Drawing.Size(90, 26)
        Me.RbtnArbo.Name = "RbtnArbo"
        Me.RbtnArbo.Text = "Arborescence"
        Me.Rarbo.Location = New System.Drawing.Point(6, 196)
        Me.Rarbo.Size = New System.Drawing.Size(250, 200)
        Me.Rarbo.Name = "Rarbo"
        Me.Rliste.Location = New System.Drawing.Point(6, 402)
        Me.Rliste.Size = New System.Drawing.Size(770, 200)
        Me.Rliste.Name = "Rliste"
        Me.RcmbEtendue.Location = New System.Drawing.Point(6, 608)
        Me.RcmbEtendue.Size = New System.Drawing.Size(160, 22)
        Me.RcmbEtendue.Name = "RcmbEtendue"
        Me.RtbRech.Location = New System.Drawing.Point(172, 608)
        Me.RtbRech.Size = New System.Drawing.Size(300, 22)
        Me.RtbRech.Name = "RtbRech"
        Me.RcbAvecHosp.Location = New System.Drawing.Point(478, 608)
        Me.RcbAvecHosp.Size = New System.Drawing.Size(130, 22)
        Me.RcbAvecHosp.Name = "RcbAvecHosp"
        Me.RcbAvecHosp.Text = "Avec hospitaliers"
        Me.RcbAvecSuppr.Location = New System.Drawing.Point(614, 608)
        Me.RcbAvecSuppr.Size = New System.Drawing.Size(130, 22)
        Me.RcbAvecSuppr.Name = "RcbAvecSuppr"
        Me.RcbAvecSuppr.Text = "Avec supprimés"
        Me.RcmbTypeRech.Location = New System.Drawing.Point(6, 636)
        Me.RcmbTypeRech.Size = New System.Drawing.Size(160, 22)
        Me.RcmbTypeRech.Name = "RcmbTypeRech"
        Me.Rarbo2.Location = New System.Drawing.Point(172, 636)
        Me.Rarbo2.Size = New System.Drawing.Size(250, 200)
        Me.Rarbo2.Name = "Rarbo2"
        Me.RlblNbProd.Location = New System.Drawing.Point(428, 636)
        Me.RlblNbProd.Size = New System.Drawing.Size(110, 20)
        Me.RlblNbProd.Name = "RlblNbProd"
        Me.RlblNbProd.Text = "RlblNbProd"
        Me.RlblDans.Location = New System.Drawing.Point(544, 636)
        Me.RlblDans.Size = New System.Drawing.Size(110, 20)
        Me.RlblDans.Name = "RlblDans"
        Me.RlblDans.Text = "RlblDans"
        Me.Label1.Location = New System.Drawing.Point(660, 636)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Label1"
        Me.RimgLegendePoso.Location = New System.Drawing.Point(6, 842)
        Me.RimgLegendePoso.Size = New System.Drawing.Size(32, 32)
        Me.RimgLegendePoso.Name = "RimgLegendePoso"
        Me.RimgLegende.Location = New System.Drawing.Point(44, 842)
        Me.RimgLegende.Size = New System.Drawing.Size(32, 32)
        Me.RimgLegende.Name = "RimgLegende"
        Me.RcbTriParPrix.Location = New System.Drawing.Point(82, 842)
        Me.RcbTriParPrix.Size = New System.Drawing.Size(130, 22)
        Me.RcbTriParPrix.Name = "RcbTriParPrix"
        Me.RcbTriParPrix.Text = "Tri par prix"
        Me._Rtb_8.Location = New System.Drawing.Point(218, 842)
        Me._Rtb_8.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_8.Name = "_Rtb_8"
        Me._RbtnSupprPoso_3.Location = New System.Drawing.Point(344, 842)
        Me._RbtnSupprPoso_3.Size = New System.Drawing.Size(90, 26)
        Me._RbtnSupprPoso_3.Name = "_RbtnSupprPoso_3"
        Me._RbtnSupprPoso_3.Text = "X"
        Me._RbtnSupprPoso_2.Location = New System.Drawing.Point(440, 842)
        Me._RbtnSupprPoso_2.Size = New System.Drawing.Size(90, 26)
        Me._RbtnSupprPoso_2.Name = "_RbtnSupprPoso_2"
        Me._RbtnSupprPoso_2.Text = "X"
        Me._RbtnSupprPoso_1.Location = New System.Drawing.Point(536, 842)
        Me._RbtnSupprPoso_1.Size = New System.Drawing.Size(90, 26)
        Me._RbtnSupprPoso_1.Name = "_RbtnSupprPoso_1"
        Me._RbtnSupprPoso_1.Text = "X"
        Me._RbtnSupprPoso_0.Location = New System.Drawing.Point(632, 842)
        Me._RbtnSupprPoso_0.Size = New System.Drawing.Size(90, 26)
        Me._RbtnSupprPoso_0.Name = "_RbtnSupprPoso_0"
        Me._RbtnSupprPoso_0.Text = "X"
        Me.RcMax.Location = New System.Drawing.Point(6, 880)
        Me.RcMax.Size = New System.Drawing.Size(130, 22)
        Me.RcMax.Name = "RcMax"
        Me.RcMax.Text = "Maximum"
        Me._Rcb_2.Location = New System.Drawing.Point(142, 880)
        Me._Rcb_2.Size = New System.Drawing.Size(160, 22)
        Me._Rcb_2.Name = "_Rcb_2"
        Me._Rcb_4.Location = New System.Drawing.Point(308, 880)
        Me._Rcb_4.Size = New System.Drawing.Size(160, 22)
        Me._Rcb_4.Name = "_Rcb_4"
        Me.Rc2.Location = New System.Drawing.Point(474, 880)
        Me.Rc2.Size = New System.Drawing.Size(130, 22)
        Me.Rc2.Name = "Rc2"
        Me.Rc2.Text = ""
        Me.Rc1.Location = New System.Drawing.Point(610, 880)
        Me.Rc1.Size = New System.Drawing.Size(130, 22)
        Me.Rc1.Name = "Rc1"
        Me.Rc1.Text = ""
        Me._Rcb_5.Location = New System.Drawing.Point(6, 908)
        Me._Rcb_5.Size = New System.Drawing.Size(160, 22)
        Me._Rcb_5.Name = "_Rcb_5"
        Me._Rtb_7.Location = New System.Drawing.Point(172, 908)
        Me._Rtb_7.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_7.Name = "_Rtb_7"
        Me._Rtb_6.Location = New System.Drawing.Point(298, 908)
        Me._Rtb_6.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_6.Name = "_Rtb_6"
        Me._Rtb_5.Location = New System.Drawing.Point(424, 908)
        Me._Rtb_5.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_5.Name = "_Rtb_5"
        Me._Rtb_4.Location = New System.Drawing.Point(550, 908)
        Me._Rtb_4.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_4.Name = "_Rtb_4"
        Me._Rtb_3.Location = New System.Drawing.Point(6, 936)
        Me._Rtb_3.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_3.Name = "_Rtb_3"
        Me._Rcb_1.Location = New System.Drawing.Point(132, 936)
        Me._Rcb_1.Size = New System.Drawing.Size(160, 22)
        Me._Rcb_1.Name = "_Rcb_1"
        Me._Rtb_2.Location = New System.Drawing.Point(298, 936)
        Me._Rtb_2.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_2.Name = "_Rtb_2"
        Me._Rtb_1.Location = New System.Drawing.Point(424, 936)
        Me._Rtb_1.Size = New System.Drawing.Size(120, 22)
        Me._Rtb_1.Name = "_Rtb_1"
        Me.Label7.Location = New System.Drawing.Point(550, 936)
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Label7"
        Me.Label6.Location = New System.Drawing.Point(666, 936)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Label6"
        Me.RlblPar.Location = New System.Drawing.Point(6, 964)
        Me.RlblPar.Size = New System.Drawing.Size(110, 20)
        Me.RlblPar.Name = "RlblPar"
        Me.RlblPar.Text = "RlblPar"
        Me.RlblTL.Location = New System.Drawing.Point(122, 964)
        Me.RlblTL.Size = New System.Drawing.Size(110, 20)
        Me.RlblTL.Name = "RlblTL"
        Me.RlblTL.Text = "RlblTL"
        Me.Label5.Location = New System.Drawing.Point(238, 964)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Label5"
        Me.rbtnsmr.Location = New System.Drawing.Point(354, 964)
        Me.rbtnsmr.Size = New System.Drawing.Size(90, 26)
        Me.rbtnsmr.Name = "rbtnsmr"
        Me.rbtnsmr.Text = "SMR"
        Me.Commandpuis.Location = New System.Drawing.Point(450, 964)
        Me.Commandpuis.Size = New System.Drawing.Size(90, 26)
        Me.Commandpuis.Name = "Commandpuis"
        Me.Commandpuis.Text = "Puis"
        Me.CommandET.Location = New System.Drawing.Point(546, 964)
        Me.CommandET.Size = New System.Drawing.Size(90, 26)
        Me.CommandET.Name = "CommandET"
        Me.CommandET.Text = "Et"
        Me.Checkperiode3.Location = New System.Drawing.Point(642, 964)
        Me.Checkperiode3.Size = New System.Drawing.Size(130, 22)
        Me.Checkperiode3.Name = "Checkperiode3"
        Me.Checkperiode3.Text = "Période 3"
        Me.Checkperiode2.Location = New System.Drawing.Point(6, 996)
        Me.Checkperiode2.Size = New System.Drawing.Size(130, 22)
        Me.Checkperiode2.Name = "Checkperiode2"
        Me.Checkperiode2.Text = "Période 2"
        Me.Checkperiode1.Location = New System.Drawing.Point(142, 996)
        Me.Checkperiode1.Size = New System.Drawing.Size(130, 22)
        Me.Checkperiode1.Name = "Checkperiode1"
        Me.Checkperiode1.Text = "Période 1"
        Me.RCCommentaire.Location = New System.Drawing.Point(278, 996)
        Me.RCCommentaire.Size = New System.Drawing.Size(130, 22)
        Me.RCCommentaire.Name = "RCCommentaire"
        Me.RCCommentaire.Text = "Commentaire"
        Me.TLPposo1.Location = New System.Drawing.Point(414, 996)
        Me.TLPposo1.Size = New System.Drawing.Size(10, 10)
        Me.TLPposo1.Name = "TLPposo1"
        Me.TLPposo2.Location = New System.Drawing.Point(430, 996)
        Me.TLPposo2.Size = New System.Drawing.Size(10, 10)
        Me.TLPposo2.Name = "TLPposo2"
        Me.TLPposo3.Location = New System.Drawing.Point(446, 996)
        Me.TLPposo3.Size = New System.Drawing.Size(10, 10)
        Me.TLPposo3.Name = "TLPposo3"
        Me.TLPposo4.Location = New System.Drawing.Point(462, 996)
        Me.TLPposo4.Size = New System.Drawing.Size(10, 10)
        Me.TLPposo4.Name = "TLPposo4"
        Me.TLP_recherche.Location = New System.Drawing.Point(478, 996)
        Me.TLP_recherche.Size = New System.Drawing.Size(10, 10)
        Me.TLP_recherche.Name = "TLP_recherche"
        Me.Panel1.Location = New System.Drawing.Point(494, 996)
        Me.Panel1.Size = New System.Drawing.Size(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.TLP_liste_rech.Location = New System.Drawing.Point(510, 996)
        Me.TLP_liste_rech.Size = New System.Drawing.Size(10, 10)
        Me.TLP_liste_rech.Name = "TLP_liste_rech"
        Me.TLP_Ordo_0.Location = New System.Drawing.Point(526, 996)
        Me.TLP_Ordo_0.Size = New System.Drawing.Size(10, 10)
        Me.TLP_Ordo_0.Name = "TLP_Ordo_0"
        Me.TLP_Ordo_3.Location = New System.Drawing.Point(542, 996)
        Me.TLP_Ordo_3.Size = New System.Drawing.Size(10, 10)
        Me.TLP_Ordo_3.Name = "TLP_Ordo_3"
        Me.TLP_Ordo_1.Location = New System.Drawing.Point(558, 996)
        Me.TLP_Ordo_1.Size = New System.Drawing.Size(10, 10)
        Me.TLP_Ordo_1.Name = "TLP_Ordo_1"
        Me.RCBDCI.Location = New System.Drawing.Point(574, 996)
        Me.RCBDCI.Size = New System.Drawing.Size(130, 22)
        Me.RCBDCI.Name = "RCBDCI"
        Me.RCBDCI.Text = "DCI"
        Me.CheckBox_nonsubst.Location = New System.Drawing.Point(6, 1024)
        Me.CheckBox_nonsubst.Size = New System.Drawing.Size(130, 22)
        Me.CheckBox_nonsubst.Name = "CheckBox_nonsubst"
        Me.CheckBox_nonsubst.Text = "Non substituable"
        Me.Label_nonsubst.Location = New System.Drawing.Point(142, 1024)
        Me.Label_nonsubst.Size = New System.Drawing.Size(110, 20)
        Me.Label_nonsubst.Name = "Label_nonsubst"
        Me.Label_nonsubst.Text = "Motif"
        Me.ComboBox_nonsubst.Location = New System.Drawing.Point(258, 1024)
        Me.ComboBox_nonsubst.Size = New System.Drawing.Size(160, 22)
        Me.ComboBox_nonsubst.Name = "ComboBox_nonsubst"
        Me.CheckedListBox.Location = New System.Drawing.Point(424, 1024)
        Me.CheckedListBox.Size = New System.Drawing.Size(220, 150)
        Me.CheckedListBox.Name = "CheckedListBox"
        Me.ButtonAutresDetails.Location = New System.Drawing.Point(650, 1024)
        Me.ButtonAutresDetails.Size = New System.Drawing.Size(90, 26)
        Me.ButtonAutresDetails.Name = "ButtonAutresDetails"
        Me.ButtonAutresDetails.Text = "Autres détails"
        Me.TLP_eprescription.Location = New System.Drawing.Point(746, 1024)
        Me.TLP_eprescription.Size = New System.Drawing.Size(10, 10)
        Me.TLP_eprescription.Name = "TLP_eprescription"
        Me.CheckBox_AvecSuivant.Location = New System.Drawing.Point(6, 1180)
        Me.CheckBox_AvecSuivant.Size = New System.Drawing.Size(130, 22)
        Me.CheckBox_AvecSuivant.Name = "CheckBox_AvecSuivant"
        Me.CheckBox_AvecSuivant.Text = "Avec suivant"
        Me.ButtonRisque.Location = New System.Drawing.Point(142, 1180)
        Me.ButtonRisque.Size = New System.Drawing.Size(90, 26)
        Me.ButtonRisque.Name = "ButtonRisque"
        Me.ButtonRisque.Text = "Risque"
        Me._Frame_3.Location = New System.Drawing.Point(6, 6)
        Me._Frame_3.Size = New System.Drawing.Size(790, 580)
        Me._Frame_3.Name = "_Frame_3"
        Me._Frame_3.Text = ""
        Me._Frame_2.Location = New System.Drawing.Point(6, 592)
        Me._Frame_2.Size = New System.Drawing.Size(790, 580)
        Me._Frame_2.Name = "_Frame_2"
        Me._Frame_2.Text = ""
        Me.Pwarning.Location = New System.Drawing.Point(6, 1178)
        Me.Pwarning.Size = New System.Drawing.Size(16, 16)
        Me.Pwarning.Name = "Pwarning"
        Me.Owarning.Location = New System.Drawing.Point(28, 1178)
        Me.Owarning.Size = New System.Drawing.Size(16, 16)
        Me.Owarning.Name = "Owarning"
        Me.IbtnRetour.Location = New System.Drawing.Point(50, 1178)
        Me.IbtnRetour.Size = New System.Drawing.Size(90, 26)
        Me.IbtnRetour.Name = "IbtnRetour"
        Me.IbtnRetour.Text = "Retour"
        Me.lblInfo.Location = New System.Drawing.Point(146, 1178)
        Me.lblInfo.Size = New System.Drawing.Size(300, 22)
        Me.lblInfo.Name = "lblInfo"
        Me.IWebBrowser.Location = New System.Drawing.Point(6, 1210)
        Me.IWebBrowser.Size = New System.Drawing.Size(790, 580)
        Me.IWebBrowser.Name = "IWebBrowser"
        Me.Pwarningbis.Location = New System.Drawing.Point(6, 1796)
        Me.Pwarningbis.Size = New System.Drawing.Size(16, 16)
        Me.Pwarningbis.Name = "Pwarningbis"
        Me.TLP_entete.Name = "TLP_entete"
        Me.VbtnIPC.Location = New System.Drawing.Point(6, 6)
        Me.VbtnIPC.Size = New System.Drawing.Size(90, 26)
        Me.VbtnIPC.Name = "VbtnIPC"
        Me.VbtnIPC.Text = "IPC"
        Me.VbtnSurdosage.Location = New System.Drawing.Point(102, 6)
        Me.VbtnSurdosage.Size = New System.Drawing.Size(90, 26)
        Me.VbtnSurdosage.Name = "VbtnSurdosage"
        Me.VbtnSurdosage.Text = "Surdosage"
        Me.VbtnAllergies.Location = New System.Drawing.Point(198, 6)
        Me.VbtnAllergies.Size = New System.Drawing.Size(90, 26)
        Me.VbtnAllergies.Name = "VbtnAllergies"
        Me.VbtnAllergies.Text = "Allergies"
        Me.VbtnCIgrossesse.Location = New System.Drawing.Point(294, 6)
        Me.VbtnCIgrossesse.Size = New System.Drawing.Size(90, 26)
        Me.VbtnCIgrossesse.Name = "VbtnCIgrossesse"
        Me.VbtnCIgrossesse.Text = "Grossesse"
        Me.VbtnCIpe.Location = New System.Drawing.Point(390, 6)
        Me.VbtnCIpe.Size = New System.Drawing.Size(90, 26)
        Me.VbtnCIpe.Name = "VbtnCIpe"
        Me.VbtnCIpe.Text = "Précautions"
        Me.VbtnCIci.Location = New System.Drawing.Point(486, 6)
        Me.VbtnCIci.Size = New System.Drawing.Size(90, 26)
        Me.VbtnCIci.Name = "VbtnCIci"
        Me.VbtnCIci.Text = "Contre-indications"
        Me.VbtnInteractions.Location = New System.Drawing.Point(582, 6)
        Me.VbtnInteractions.Size = New System.Drawing.Size(90, 26)
        Me.VbtnInteractions.Name = "VbtnInteractions"
        Me.VbtnInteractions.Text = "Interactions"
        Me.OlblPrix.Location = New System.Drawing.Point(6, 38)
        Me.OlblPrix.Size = New System.Drawing.Size(120, 22)
        Me.OlblPrix.Name = "OlblPrix"
        Me.Oliste.Location = New System.Drawing.Point(6, 66)
        Me.Oliste.Size = New System.Drawing.Size(770, 380)
        Me.Oliste.Name = "Oliste"
        Me.ObtnFermer.Location = New System.Drawing.Point(6, 452)
        Me.ObtnFermer.Size = New System.Drawing.Size(90, 26)
        Me.ObtnFermer.Name = "ObtnFermer"
        Me.ObtnFermer.Text = "Fermer"
        Me.ObtnMono.Location = New System.Drawing.Point(102, 452)
        Me.ObtnMono.Size = New System.Drawing.Size(90, 26)
        Me.ObtnMono.Name = "ObtnMono"
        Me.ObtnMono.Text = "Monographie"
        Me.ObtnModifier.Location = New System.Drawing.Point(198, 452)
        Me.ObtnModifier.Size = New System.Drawing.Size(90, 26)
        Me.ObtnModifier.Name = "ObtnModifier"
        Me.ObtnModifier.Text = "Modifier"
        Me.ObtnSupprimer.Location = New System.Drawing.Point(294, 452)
        Me.ObtnSupprimer.Size = New System.Drawing.Size(90, 26)
        Me.ObtnSupprimer.Name = "ObtnSupprimer"
        Me.ObtnSupprimer.Text = "Supprimer"
        Me.ObtnSupprimerTout.Location = New System.Drawing.Point(390, 452)
        Me.ObtnSupprimerTout.Size = New System.Drawing.Size(90, 26)
        Me.ObtnSupprimerTout.Name = "ObtnSupprimerTout"
        Me.ObtnSupprimerTout.Text = "Tout supprimer"
        Me.ObtnLibre.Location = New System.Drawing.Point(486, 452)
        Me.ObtnLibre.Size = New System.Drawing.Size(90, 26)
        Me.ObtnLibre.Name = "ObtnLibre"
        Me.ObtnLibre.Text = "Ligne libre"
        Me.ObtnAjouter.Location = New System.Drawing.Point(582, 452)
        Me.ObtnAjouter.Size = New System.Drawing.Size(90, 26)
        Me.ObtnAjouter.Name = "ObtnAjouter"
        Me.ObtnAjouter.Text = "Ajouter"
        Me._Onglet_2.Location = New System.Drawing.Point(6, 6)
        Me._Onglet_2.Size = New System.Drawing.Size(90, 26)
        Me._Onglet_2.Name = "_Onglet_2"
        Me._Onglet_2.Text = "Ordonnance"
        Me._Onglet_3.Location = New System.Drawing.Point(102, 6)
        Me._Onglet_3.Size = New System.Drawing.Size(90, 26)
        Me._Onglet_3.Name = "_Onglet_3"
        Me._Onglet_3.Text = "Recherche"
        Me._Onglet_4.Location = New System.Drawing.Point(198, 6)
        Me._Onglet_4.Size = New System.Drawing.Size(90, 26)
        Me._Onglet_4.Name = "_Onglet_4"
        Me._Onglet_4.Text = "Informations"
        Me.RImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.RImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageRisque.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageRisque.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageRisque.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageRisque.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageRisque.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.TLP_entete.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLPposo2.RowCount = 2
        Me.TLPposo2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TLPposo2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TLP_entete.ColumnCount = 4
        Me.TLP_entete.RowCount = 1
        Me.TLP_entete.Height = 34
        Me.IWebBrowser.Visible = False
        Me._Frame_3.Location = New System.Drawing.Point(0, 36)
        Me._Frame_2.Location = New System.Drawing.Point(0, 36)
        Me._Frame_2.Visible = False
        Me.IWebBrowser.Location = New System.Drawing.Point(0, 36)
        Me.Rliste.AllowUserToAddRows = False
        Me.Rliste.AllowUserToDeleteRows = False
        Me.Rliste.RowHeadersVisible = False
        Me.Rliste.ReadOnly = True
        Me.Rliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Rliste.MultiSelect = False
        Me.RcmbTypeRech.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RcmbTypeRech.Items.AddRange(New Object() {"Nom", "Composant", "Dénomination commune", "Classe BCB", "Classe ATC", "Laboratoire", "Forme", "Famille", "Code CIP", "Equivalent", "Indications", "Dispositifs", "Code LPP"})
        Me.RcmbEtendue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RcmbEtendue.Items.AddRange(New Object() {"Tous les produits", "Critère 1", "Critère 2", "Critère 4", "Critère 8", "Critère 32", "Critère 64"})
        Me.CheckedListBox.CheckOnClick = True
        Me.CheckedListBox.Visible = False
        Me.CheckedListBox.Items.AddRange(New Object() {"Traitement antibiotique", "RTU", "Médicament d'exception", "Hors AMM", "AAC", "BIO", "PRO", "AAP", "ABS"})
        Me.Oliste.ReadOnly = True
        Me.TimerWarning.Interval = 500
        Me.RTimer.Interval = 500
        Me.RbtnSupprPosoArray.SetIndex(Me._RbtnSupprPoso_0, CType(0, Short))
        Me.RbtnSupprPosoArray.SetIndex(Me._RbtnSupprPoso_1, CType(1, Short))
        Me.RbtnSupprPosoArray.SetIndex(Me._RbtnSupprPoso_2, CType(2, Short))
        Me.RbtnSupprPosoArray.SetIndex(Me._RbtnSupprPoso_3, CType(3, Short))
        Me.Frame.SetIndex(Me._Frame_3, CType(3, Short))
        Me.Frame.SetIndex(Me._Frame_2, CType(2, Short))
        Me.Rcb.SetIndex(Me._Rcb_2, CType(2, Short))
        Me.Rcb.SetIndex(Me._Rcb_4, CType(4, Short))
        Me.Rcb.SetIndex(Me._Rcb_5, CType(5, Short))
        Me.Rcb.SetIndex(Me._Rcb_1, CType(1, Short))
        Me.Rtb.SetIndex(Me._Rtb_8, CType(8, Short))
        Me.Rtb.SetIndex(Me._Rtb_7, CType(7, Short))
        Me.Rtb.SetIndex(Me._Rtb_6, CType(6, Short))
        Me.Rtb.SetIndex(Me._Rtb_5, CType(5, Short))
        Me.Rtb.SetIndex(Me._Rtb_4, CType(4, Short))
        Me.Rtb.SetIndex(Me._Rtb_3, CType(3, Short))
        Me.Rtb.SetIndex(Me._Rtb_2, CType(2, Short))
        Me.Rtb.SetIndex(Me._Rtb_1, CType(1, Short))
        Me.Onglet.SetIndex(Me._Onglet_2, CType(2, Short))
        Me.Onglet.SetIndex(Me._Onglet_3, CType(3, Short))
        Me.Onglet.SetIndex(Me._Onglet_4, CType(4, Short))
        Me._Frame_3.Controls.Add(Me.ButtonRisque)
        Me._Frame_3.Controls.Add(Me.CheckBox_AvecSuivant)
        Me._Frame_3.Controls.Add(Me.TLP_eprescription)
        Me._Frame_3.Controls.Add(Me.ButtonAutresDetails)
        Me._Frame_3.Controls.Add(Me.CheckedListBox)
        Me._Frame_3.Controls.Add(Me.ComboBox_nonsubst)
        Me._Frame_3.Controls.Add(Me.Label_nonsubst)
        Me._Frame_3.Controls.Add(Me.CheckBox_nonsubst)
        Me._Frame_3.Controls.Add(Me.RCBDCI)
        Me._Frame_3.Controls.Add(Me.TLP_Ordo_1)
        Me._Frame_3.Controls.Add(Me.TLP_Ordo_3)
        Me._Frame_3.Controls.Add(Me.TLP_Ordo_0)
        Me._Frame_3.Controls.Add(Me.TLP_liste_rech)
        Me._Frame_3.Controls.Add(Me.Panel1)
        Me._Frame_3.Controls.Add(Me.TLP_recherche)
        Me._Frame_3.Controls.Add(Me.TLPposo4)
        Me._Frame_3.Controls.Add(Me.TLPposo3)
        Me._Frame_3.Controls.Add(Me.TLPposo2)
        Me._Frame_3.Controls.Add(Me.TLPposo1)
        Me._Frame_3.Controls.Add(Me.RCCommentaire)
        Me._Frame_3.Controls.Add(Me.Checkperiode1)
        Me._Frame_3.Controls.Add(Me.Checkperiode2)
        Me._Frame_3.Controls.Add(Me.Checkperiode3)
        Me._Frame_3.Controls.Add(Me.CommandET)
        Me._Frame_3.Controls.Add(Me.Commandpuis)
        Me._Frame_3.Controls.Add(Me.rbtnsmr)
        Me._Frame_3.Controls.Add(Me.Label5)
        Me._Frame_3.Controls.Add(Me.RlblTL)
        Me._Frame_3.Controls.Add(Me.RlblPar)
        Me._Frame_3.Controls.Add(Me.Label6)
        Me._Frame_3.Controls.Add(Me.Label7)
        Me._Frame_3.Controls.Add(Me._Rtb_1)
        Me._Frame_3.Controls.Add(Me._Rtb_2)
        Me._Frame_3.Controls.Add(Me._Rcb_1)
        Me._Frame_3.Controls.Add(Me._Rtb_3)
        Me._Frame_3.Controls.Add(Me._Rtb_4)
        Me._Frame_3.Controls.Add(Me._Rtb_5)
        Me._Frame_3.Controls.Add(Me._Rtb_6)
        Me._Frame_3.Controls.Add(Me._Rtb_7)
        Me._Frame_3.Controls.Add(Me._Rcb_5)
        Me._Frame_3.Controls.Add(Me.Rc1)
        Me._Frame_3.Controls.Add(Me.Rc2)
        Me._Frame_3.Controls.Add(Me._Rcb_4)
        Me._Frame_3.Controls.Add(Me._Rcb_2)
        Me._Frame_3.Controls.Add(Me.RcMax)
        Me._Frame_3.Controls.Add(Me._RbtnSupprPoso_0)
        Me._Frame_3.Controls.Add(Me._RbtnSupprPoso_1)
        Me._Frame_3.Controls.Add(Me._RbtnSupprPoso_2)
        Me._Frame_3.Controls.Add(Me._RbtnSupprPoso_3)
        Me._Frame_3.Controls.Add(Me._Rtb_8)
        Me._Frame_3.Controls.Add(Me.RcbTriParPrix)
        Me._Frame_3.Controls.Add(Me.RimgLegende)
        Me._Frame_3.Controls.Add(Me.RimgLegendePoso)
        Me._Frame_3.Controls.Add(Me.Label1)
        Me._Frame_3.Controls.Add(Me.RlblDans)
        Me._Frame_3.Controls.Add(Me.RlblNbProd)
        Me._Frame_3.Controls.Add(Me.Rarbo2)
        Me._Frame_3.Controls.Add(Me.RcmbTypeRech)
        Me._Frame_3.Controls.Add(Me.RcbAvecSuppr)
        Me._Frame_3.Controls.Add(Me.RcbAvecHosp)
        Me._Frame_3.Controls.Add(Me.RtbRech)
        Me._Frame_3.Controls.Add(Me.RcmbEtendue)
        Me._Frame_3.Controls.Add(Me.Rliste)
        Me._Frame_3.Controls.Add(Me.Rarbo)
        Me._Frame_3.Controls.Add(Me.RbtnArbo)
        Me._Frame_3.Controls.Add(Me.RbtnInfo)
        Me._Frame_3.Controls.Add(Me.RlblProduit)
        Me._Frame_3.Controls.Add(Me.RbtnAjoutQuit)
        Me._Frame_3.Controls.Add(Me.RbtnFermer)
        Me._Frame_3.Controls.Add(Me.RarboPoso)
        Me._Frame_3.Controls.Add(Me.RbtnAjout)
        Me._Frame_3.Controls.Add(Me.RbtnDoc)
        Me._Frame_3.Controls.Add(Me.RbtnIPC)
        Me._Frame_3.Controls.Add(Me.RbtnMono)
        Me._Frame_3.Controls.Add(Me.RbtnInfoPoso)
        Me._Frame_3.Controls.Add(Me.RtbPosoDec)
        Me._Frame_3.Controls.Add(Me.RbtnCommentaire)
        Me._Frame_3.Controls.Add(Me.Label2)
        Me._Frame_3.Controls.Add(Me.Label3)
        Me._Frame_3.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TLP_entete)
        Me.Controls.Add(Me.Pwarningbis)
        Me.Controls.Add(Me.IWebBrowser)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.IbtnRetour)
        Me.Controls.Add(Me.Owarning)
        Me.Controls.Add(Me.Pwarning)
        Me.Controls.Add(Me._Frame_2)
        Me.Controls.Add(Me._Frame_3)
        Me._Frame_2.Controls.Add(Me.ObtnAjouter)
        Me._Frame_2.Controls.Add(Me.ObtnLibre)
        Me._Frame_2.Controls.Add(Me.ObtnSupprimerTout)
        Me._Frame_2.Controls.Add(Me.ObtnSupprimer)
        Me._Frame_2.Controls.Add(Me.ObtnModifier)
        Me._Frame_2.Controls.Add(Me.ObtnMono)
        Me._Frame_2.Controls.Add(Me.ObtnFermer)
        Me._Frame_2.Controls.Add(Me.Oliste)
        Me._Frame_2.Controls.Add(Me.OlblPrix)
        Me._Frame_2.Controls.Add(Me.VbtnInteractions)
        Me._Frame_2.Controls.Add(Me.VbtnCIci)
        Me._Frame_2.Controls.Add(Me.VbtnCIpe)
        Me._Frame_2.Controls.Add(Me.VbtnCIgrossesse)
        Me._Frame_2.Controls.Add(Me.VbtnAllergies)
        Me._Frame_2.Controls.Add(Me.VbtnSurdosage)
        Me._Frame_2.Controls.Add(Me.VbtnIPC)
        Me.TLP_entete.Controls.Add(Me._Onglet_2)
        Me.TLP_entete.Controls.Add(Me._Onglet_3)
        Me.TLP_entete.Controls.Add(Me._Onglet_4)
        Me.Pwarning.BringToFront()
        Me.Owarning.BringToFront()
        Me.Pwarningbis.BringToFront()
        Me.Name = "frmBCB"
        Me.ClientSize = New System.Drawing.Size(800, 620)
        Me.Text = "BCB"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
