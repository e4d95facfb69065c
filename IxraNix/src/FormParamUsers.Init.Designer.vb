Partial Class FormParamUsers

    ' The image of a right in the tree: a green tick for allowed (12), a red cross for refused (13), blank otherwise.
    Private Shared Function marqueDroit(ByVal index As Integer) As System.Drawing.Bitmap
        Dim b As New System.Drawing.Bitmap(16, 16)
        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(b)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            If index = 12 Then
                g.DrawLines(New System.Drawing.Pen(System.Drawing.Color.Green, 3), {New System.Drawing.Point(2, 8), New System.Drawing.Point(6, 12), New System.Drawing.Point(14, 3)})
            ElseIf index = 13 Then
                Dim p As New System.Drawing.Pen(System.Drawing.Color.Red, 3)
                g.DrawLine(p, 3, 3, 13, 13)
                g.DrawLine(p, 13, 3, 3, 13)
            End If
        End Using
        Return b
    End Function

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btpar = New System.Windows.Forms.Button()
        Me.bt_ini = New System.Windows.Forms.Button()
        Me.Text_RPPS = New System.Windows.Forms.TextBox()
        Me.Text_nom = New System.Windows.Forms.TextBox()
        Me.Text_user = New System.Windows.Forms.TextBox()
        Me.bt_combo_ini = New System.Windows.Forms.Button()
        Me.bt_cps = New System.Windows.Forms.Button()
        Me.Combo_ini = New System.Windows.Forms.ComboBox()
        Me.Check_mod = New System.Windows.Forms.CheckBox()
        Me.Check_comp = New System.Windows.Forms.CheckBox()
        Me._Option_mod_1 = New System.Windows.Forms.RadioButton()
        Me._Option_mod_0 = New System.Windows.Forms.RadioButton()
        Me.SSPanel2 = New System.Windows.Forms.Panel()
        Me._Option_comp_0 = New System.Windows.Forms.RadioButton()
        Me._Option_comp_1 = New System.Windows.Forms.RadioButton()
        Me.SSPanel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New Label()
        Me.Label9 = New Label()
        Me.Frame_option = New GroupBox()
        Me._SSCommand1_2 = New Button()
        Me._SSCommand1_1 = New Button()
        Me.TreeView1 = New TreeView()
        Me.Text_ident = New TextBox()
        Me.btOK = New Button()
        Me.fraSample4 = New GroupBox()
        Me._picOptions_3 = New Panel()
        Me._picOptions_2 = New Panel()
        Me._picOptions_1 = New Panel()
        Me.ListView1 = New ListView()
        Me._SSCommand1_4 = New Button()
        Me._SSCommand1_3 = New Button()
        Me.Text_ini = New TextBox()
        Me.Text_prenom = New TextBox()
        Me.Label17 = New Label()
        Me.Labelini2 = New Label()
        Me.Label15 = New Label()
        Me.Label13 = New Label()
        Me.Label12 = New Label()
        Me.Label7 = New Label()
        Me.Label6 = New Label()
        Me.Label5 = New Label()
        Me.Label_ident = New Label()
        Me.Label4 = New Label()
        Me.Label8 = New Label()
        Me.Labelini = New Label()
        Me.Label10 = New Label()
        Me.Label11 = New Label()
        Me.Label14 = New Label()
        Me.Label2 = New Label()
        Me.SSCommand1 = New Button()
        Me._SSCommand1_0 = New System.Windows.Forms.Button()
        Me.Text_AM = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Text_spe = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me._Option_barre_0 = New System.Windows.Forms.RadioButton()
        Me._Option_barre_1 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.IxranixcDataSet1 = New ixranixcDataSet()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher()
        Me.Option_comp = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Option_mod = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.picOptions = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me.Panel2.SuspendLayout()
        Me.SSPanel2.SuspendLayout()
        Me.Frame_option.SuspendLayout()
        Me._picOptions_1.SuspendLayout()
        Me.SSPanel3.SuspendLayout()
        Me._picOptions_2.SuspendLayout()
        Me.fraSample4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(8, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(270, 496)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.ListView1)
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(270, 17)
        Me.Label17.Text = "Utilisateurs"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(0, 20)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(270, 476)
        '
        'SSPanel2
        '
        Me.SSPanel2.Location = New System.Drawing.Point(286, 8)
        Me.SSPanel2.Name = "SSPanel2"
        Me.SSPanel2.Size = New System.Drawing.Size(320, 300)
        Me.SSPanel2.Controls.Add(Me.Label4)
        Me.SSPanel2.Controls.Add(Me.Label_ident)
        Me.SSPanel2.Controls.Add(Me.Label8)
        Me.SSPanel2.Controls.Add(Me.Text_user)
        Me.SSPanel2.Controls.Add(Me.Label10)
        Me.SSPanel2.Controls.Add(Me.Text_nom)
        Me.SSPanel2.Controls.Add(Me.Label11)
        Me.SSPanel2.Controls.Add(Me.Text_prenom)
        Me.SSPanel2.Controls.Add(Me.Label14)
        Me.SSPanel2.Controls.Add(Me.Text_ident)
        Me.SSPanel2.Controls.Add(Me.Label2)
        Me.SSPanel2.Controls.Add(Me.Text_RPPS)
        Me.SSPanel2.Controls.Add(Me.Label18)
        Me.SSPanel2.Controls.Add(Me.Text_AM)
        Me.SSPanel2.Controls.Add(Me.Label19)
        Me.SSPanel2.Controls.Add(Me.Text_spe)
        Me.SSPanel2.Controls.Add(Me.Label5)
        Me.SSPanel2.Controls.Add(Me.Text_ini)
        Me.SSPanel2.Controls.Add(Me.Labelini)
        Me.SSPanel2.Controls.Add(Me.Labelini2)
        Me.SSPanel2.Controls.Add(Me.btpar)
        Me.SSPanel2.Controls.Add(Me.bt_ini)
        Me.SSPanel2.Controls.Add(Me.bt_cps)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 17)
        Me.Label4.Text = "Numéro :"
        '
        'Label_ident
        '
        Me.Label_ident.Location = New System.Drawing.Point(130, 3)
        Me.Label_ident.Name = "Label_ident"
        Me.Label_ident.Size = New System.Drawing.Size(80, 17)
        Me.Label_ident.Text = "/"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(0, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 17)
        Me.Label8.Text = "Utilisateur :"
        '
        'Text_user
        '
        Me.Text_user.Location = New System.Drawing.Point(130, 26)
        Me.Text_user.Name = "Text_user"
        Me.Text_user.Size = New System.Drawing.Size(185, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 55)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 17)
        Me.Label10.Text = "Nom :"
        '
        'Text_nom
        '
        Me.Text_nom.Location = New System.Drawing.Point(130, 52)
        Me.Text_nom.Name = "Text_nom"
        Me.Text_nom.Size = New System.Drawing.Size(185, 20)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 17)
        Me.Label11.Text = "Prénom :"
        '
        'Text_prenom
        '
        Me.Text_prenom.Location = New System.Drawing.Point(130, 78)
        Me.Text_prenom.Name = "Text_prenom"
        Me.Text_prenom.Size = New System.Drawing.Size(185, 20)
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(0, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(125, 17)
        Me.Label14.Text = "N° d'identification :"
        '
        'Text_ident
        '
        Me.Text_ident.Location = New System.Drawing.Point(130, 104)
        Me.Text_ident.Name = "Text_ident"
        Me.Text_ident.Size = New System.Drawing.Size(185, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 17)
        Me.Label2.Text = "N° RPPS :"
        '
        'Text_RPPS
        '
        Me.Text_RPPS.Location = New System.Drawing.Point(130, 130)
        Me.Text_RPPS.Name = "Text_RPPS"
        Me.Text_RPPS.Size = New System.Drawing.Size(185, 20)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(0, 159)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 17)
        Me.Label18.Text = "N° AM :"
        '
        'Text_AM
        '
        Me.Text_AM.Location = New System.Drawing.Point(130, 156)
        Me.Text_AM.Name = "Text_AM"
        Me.Text_AM.Size = New System.Drawing.Size(185, 20)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(0, 185)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(125, 17)
        Me.Label19.Text = "Spécialité :"
        '
        'Text_spe
        '
        Me.Text_spe.Location = New System.Drawing.Point(130, 182)
        Me.Text_spe.Name = "Text_spe"
        Me.Text_spe.Size = New System.Drawing.Size(185, 20)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 17)
        Me.Label5.Text = "Fichier ini :"
        '
        'Text_ini
        '
        Me.Text_ini.Location = New System.Drawing.Point(130, 208)
        Me.Text_ini.Name = "Text_ini"
        Me.Text_ini.Size = New System.Drawing.Size(185, 20)
        '
        'Labelini
        '
        Me.Labelini.Location = New System.Drawing.Point(130, 232)
        Me.Labelini.Name = "Labelini"
        Me.Labelini.Size = New System.Drawing.Size(185, 17)
        Me.Labelini.Text = "(celui de l'utilisateur)"
        '
        'Labelini2
        '
        Me.Labelini2.Location = New System.Drawing.Point(130, 232)
        Me.Labelini2.Name = "Labelini2"
        Me.Labelini2.Size = New System.Drawing.Size(185, 17)
        Me.Labelini2.Text = "(copié pour le nouvel utilisateur)"
        '
        'btpar
        '
        Me.btpar.Location = New System.Drawing.Point(130, 252)
        Me.btpar.Name = "btpar"
        Me.btpar.Size = New System.Drawing.Size(90, 24)
        Me.btpar.Text = "Parcourir..."
        '
        'bt_ini
        '
        Me.bt_ini.Location = New System.Drawing.Point(225, 252)
        Me.bt_ini.Name = "bt_ini"
        Me.bt_ini.Size = New System.Drawing.Size(90, 24)
        Me.bt_ini.Text = "Ouvrir"
        '
        'bt_cps
        '
        Me.bt_cps.Location = New System.Drawing.Point(130, 282)
        Me.bt_cps.Name = "bt_cps"
        Me.bt_cps.Size = New System.Drawing.Size(185, 24)
        Me.bt_cps.Text = "Lire la carte CPS"
        '
        'Frame_option
        '
        Me.Frame_option.Location = New System.Drawing.Point(286, 314)
        Me.Frame_option.Name = "Frame_option"
        Me.Frame_option.Size = New System.Drawing.Size(320, 190)
        Me.Frame_option.Text = "Options de création"
        Me.Frame_option.Controls.Add(Me.Label3)
        Me.Frame_option.Controls.Add(Me.Check_mod)
        Me.Frame_option.Controls.Add(Me._picOptions_1)
        Me.Frame_option.Controls.Add(Me.Label1)
        Me.Frame_option.Controls.Add(Me.Check_comp)
        Me.Frame_option.Controls.Add(Me.SSPanel3)
        Me.Frame_option.Controls.Add(Me.Label20)
        Me.Frame_option.Controls.Add(Me._picOptions_2)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.Text = "Modèles :"
        '
        'Check_mod
        '
        Me.Check_mod.Location = New System.Drawing.Point(110, 18)
        Me.Check_mod.Name = "Check_mod"
        Me.Check_mod.Size = New System.Drawing.Size(205, 20)
        Me.Check_mod.Text = "Ceux de la source, partagés"
        '
        '_picOptions_1
        '
        Me._picOptions_1.Location = New System.Drawing.Point(110, 40)
        Me._picOptions_1.Name = "_picOptions_1"
        Me._picOptions_1.Size = New System.Drawing.Size(205, 44)
        Me._picOptions_1.Controls.Add(Me._Option_mod_0)
        Me._picOptions_1.Controls.Add(Me._Option_mod_1)
        '
        '_Option_mod_0
        '
        Me._Option_mod_0.Location = New System.Drawing.Point(0, 0)
        Me._Option_mod_0.Name = "_Option_mod_0"
        Me._Option_mod_0.Size = New System.Drawing.Size(205, 20)
        Me._Option_mod_0.Text = "Modèles de référence"
        '
        '_Option_mod_1
        '
        Me._Option_mod_1.Location = New System.Drawing.Point(0, 22)
        Me._Option_mod_1.Name = "_Option_mod_1"
        Me._Option_mod_1.Size = New System.Drawing.Size(205, 20)
        Me._Option_mod_1.Text = "Copie des modèles de la source"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.Text = "Comptabilité :"
        '
        'Check_comp
        '
        Me.Check_comp.Location = New System.Drawing.Point(110, 88)
        Me.Check_comp.Name = "Check_comp"
        Me.Check_comp.Size = New System.Drawing.Size(205, 20)
        Me.Check_comp.Text = "Celle de la source, partagée"
        '
        'SSPanel3
        '
        Me.SSPanel3.Location = New System.Drawing.Point(110, 110)
        Me.SSPanel3.Name = "SSPanel3"
        Me.SSPanel3.Size = New System.Drawing.Size(205, 44)
        Me.SSPanel3.Controls.Add(Me._Option_comp_0)
        Me.SSPanel3.Controls.Add(Me._Option_comp_1)
        '
        '_Option_comp_0
        '
        Me._Option_comp_0.Location = New System.Drawing.Point(0, 0)
        Me._Option_comp_0.Name = "_Option_comp_0"
        Me._Option_comp_0.Size = New System.Drawing.Size(205, 20)
        Me._Option_comp_0.Text = "Base de référence"
        '
        '_Option_comp_1
        '
        Me._Option_comp_1.Location = New System.Drawing.Point(0, 22)
        Me._Option_comp_1.Name = "_Option_comp_1"
        Me._Option_comp_1.Size = New System.Drawing.Size(205, 20)
        Me._Option_comp_1.Text = "Copie de la base de la source"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10, 160)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 17)
        Me.Label20.Text = "Barre d'outils :"
        '
        '_picOptions_2
        '
        Me._picOptions_2.Location = New System.Drawing.Point(110, 158)
        Me._picOptions_2.Name = "_picOptions_2"
        Me._picOptions_2.Size = New System.Drawing.Size(205, 24)
        Me._picOptions_2.Controls.Add(Me._Option_barre_0)
        Me._picOptions_2.Controls.Add(Me._Option_barre_1)
        '
        '_Option_barre_0
        '
        Me._Option_barre_0.Location = New System.Drawing.Point(0, 0)
        Me._Option_barre_0.Name = "_Option_barre_0"
        Me._Option_barre_0.Size = New System.Drawing.Size(100, 20)
        Me._Option_barre_0.Text = "De référence"
        '
        '_Option_barre_1
        '
        Me._Option_barre_1.Location = New System.Drawing.Point(100, 0)
        Me._Option_barre_1.Name = "_Option_barre_1"
        Me._Option_barre_1.Size = New System.Drawing.Size(105, 20)
        Me._Option_barre_1.Text = "De la source"
        '
        'fraSample4
        '
        Me.fraSample4.Location = New System.Drawing.Point(614, 8)
        Me.fraSample4.Name = "fraSample4"
        Me.fraSample4.Size = New System.Drawing.Size(270, 496)
        Me.fraSample4.Text = "Droits"
        Me.fraSample4.Controls.Add(Me.Combo_ini)
        Me.fraSample4.Controls.Add(Me.bt_combo_ini)
        Me.fraSample4.Controls.Add(Me.TreeView1)
        '
        'Combo_ini
        '
        Me.Combo_ini.Location = New System.Drawing.Point(10, 20)
        Me.Combo_ini.Name = "Combo_ini"
        Me.Combo_ini.Size = New System.Drawing.Size(170, 21)
        '
        'bt_combo_ini
        '
        Me.bt_combo_ini.Location = New System.Drawing.Point(185, 19)
        Me.bt_combo_ini.Name = "bt_combo_ini"
        Me.bt_combo_ini.Size = New System.Drawing.Size(75, 24)
        Me.bt_combo_ini.Text = "&Détails..."
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(10, 20)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(250, 420)
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(892, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(110, 496)
        Me.Panel1.Controls.Add(Me._SSCommand1_0)
        Me.Panel1.Controls.Add(Me._SSCommand1_3)
        Me.Panel1.Controls.Add(Me._SSCommand1_4)
        Me.Panel1.Controls.Add(Me._SSCommand1_1)
        Me.Panel1.Controls.Add(Me._SSCommand1_2)
        Me.Panel1.Controls.Add(Me.btOK)
        '
        '_SSCommand1_0
        '
        Me._SSCommand1_0.Location = New System.Drawing.Point(0, 20)
        Me._SSCommand1_0.Name = "_SSCommand1_0"
        Me._SSCommand1_0.Size = New System.Drawing.Size(110, 26)
        Me._SSCommand1_0.Text = "&Nouveau"
        '
        '_SSCommand1_3
        '
        Me._SSCommand1_3.Location = New System.Drawing.Point(0, 50)
        Me._SSCommand1_3.Name = "_SSCommand1_3"
        Me._SSCommand1_3.Size = New System.Drawing.Size(110, 26)
        Me._SSCommand1_3.Text = "&Annuler"
        '
        '_SSCommand1_4
        '
        Me._SSCommand1_4.Location = New System.Drawing.Point(0, 80)
        Me._SSCommand1_4.Name = "_SSCommand1_4"
        Me._SSCommand1_4.Size = New System.Drawing.Size(110, 26)
        Me._SSCommand1_4.Text = "&Modifier"
        '
        '_SSCommand1_1
        '
        Me._SSCommand1_1.Location = New System.Drawing.Point(0, 110)
        Me._SSCommand1_1.Name = "_SSCommand1_1"
        Me._SSCommand1_1.Size = New System.Drawing.Size(110, 26)
        Me._SSCommand1_1.Text = "&Enregistrer"
        '
        '_SSCommand1_2
        '
        Me._SSCommand1_2.Location = New System.Drawing.Point(0, 140)
        Me._SSCommand1_2.Name = "_SSCommand1_2"
        Me._SSCommand1_2.Size = New System.Drawing.Size(110, 26)
        Me._SSCommand1_2.Text = "&Supprimer"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(0, 470)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(110, 26)
        Me.btOK.Text = "&Fermer"
        Me.Label6.Name = "Label6"
        Me.Label6.Visible = False
        Me.Label7.Name = "Label7"
        Me.Label7.Visible = False
        Me.Label12.Name = "Label12"
        Me.Label12.Visible = False
        Me.Label13.Name = "Label13"
        Me.Label13.Visible = False
        Me.Label9.Name = "Label9"
        Me.Label9.Visible = False
        Me.Label16.Name = "Label16"
        Me.Label16.Visible = False
        Me.Label15.Name = "Label15"
        Me.Label15.Visible = False
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Visible = False
        Me._picOptions_3.Name = "_picOptions_3"
        Me._picOptions_3.Visible = False
        Me.Option_comp.SetIndex(Me._Option_comp_0, CType(0, Short))
        Me.Option_comp.SetIndex(Me._Option_comp_1, CType(1, Short))
        Me.Option_mod.SetIndex(Me._Option_mod_0, CType(0, Short))
        Me.Option_mod.SetIndex(Me._Option_mod_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_1, CType(1, Short))
        Me.picOptions.SetIndex(Me._picOptions_2, CType(2, Short))
        Me.picOptions.SetIndex(Me._picOptions_3, CType(3, Short))
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        Me.ListView1.Columns.Add("Utilisateur", 200)
        Me.ListView1.Columns.Add("N°", 50)
        Me.Combo_ini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ' The rights' marks (ImageIndex 12 allowed, 13 refused, as TreeView1_NodeMouseClick sets them); the others blank.
        For i As Integer = 0 To 17
            Me.ImageList2.Images.Add(marqueDroit(i))
        Next
        Me.TreeView1.ImageList = Me.ImageList2
        '
        'form
        '
        Me.ClientSize = New System.Drawing.Size(1010, 512)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Utilisateurs"
        Me.Name = "FormParamUsers"
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.SSPanel2)
        Me.Controls.Add(Me.Frame_option)
        Me.Controls.Add(Me.fraSample4)
        Me.Controls.Add(Me.Panel1)
        Me.Panel1.ResumeLayout(False)
        Me.fraSample4.ResumeLayout(False)
        Me._picOptions_2.ResumeLayout(False)
        Me.SSPanel3.ResumeLayout(False)
        Me._picOptions_1.ResumeLayout(False)
        Me.Frame_option.ResumeLayout(False)
        Me.SSPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
