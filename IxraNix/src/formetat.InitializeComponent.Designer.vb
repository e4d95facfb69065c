Partial Class formetat
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formetat))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command5 = New System.Windows.Forms.Button
		Me._Option_f_e_totaux_1 = New System.Windows.Forms.RadioButton
		Me._Option_f_e_totaux_0 = New System.Windows.Forms.RadioButton
		Me.Panelreglement = New System.Windows.Forms.Panel
		Me.ListView2 = New System.Windows.Forms.ListView
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.BTannulerreglement = New System.Windows.Forms.Button
		Me.BTokreglement = New System.Windows.Forms.Button
		Me.Panel3D4 = New System.Windows.Forms.Panel
		Me._Option_f_e_r_0 = New System.Windows.Forms.RadioButton
		Me._Option_f_e_r_1 = New System.Windows.Forms.RadioButton
		Me.Labelcompte = New System.Windows.Forms.Label
		Me.Label39 = New System.Windows.Forms.Label
		Me.Frame3D11 = New System.Windows.Forms.Panel
		Me.Comboorga = New System.Windows.Forms.ComboBox
		Me.Label47 = New System.Windows.Forms.Label
		Me.Frame3D14 = New System.Windows.Forms.Panel
		Me.Label49 = New System.Windows.Forms.Label
		Me.Checkregle = New System.Windows.Forms.CheckBox
		Me.Frame3D13 = New System.Windows.Forms.Panel
		Me.Text8 = New System.Windows.Forms.TextBox
		Me.Text7 = New System.Windows.Forms.TextBox
		Me.Label36 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label48 = New System.Windows.Forms.Label
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.DBGrid1 = New System.Windows.Forms.DataGridView
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.SSPanel8 = New System.Windows.Forms.Panel
		Me.Text10 = New System.Windows.Forms.TextBox
		Me.Text9 = New System.Windows.Forms.TextBox
		Me.CheckBox_periode2 = New System.Windows.Forms.CheckBox
		Me.CheckBox_periode1 = New System.Windows.Forms.CheckBox
		Me.Label53 = New System.Windows.Forms.Label
		Me.Label43 = New System.Windows.Forms.Label
		Me.Label34 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.Label32 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
		Me.IxranixcDataSet = New IxraNix.ixranixcDataSet
		Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
		Me.btprint = New System.Windows.Forms.Button
		Me.SSFrame2 = New System.Windows.Forms.Panel
		Me.Label20 = New System.Windows.Forms.Label
		Me._Option_f_e_recette_1 = New System.Windows.Forms.RadioButton
		Me._Option_f_e_recette_0 = New System.Windows.Forms.RadioButton
		Me.SSCheck_uniq = New System.Windows.Forms.CheckBox
		Me._Option_f_e_recette_2 = New System.Windows.Forms.RadioButton
		Me.Paneliste = New System.Windows.Forms.Panel
		Me.SSFrame1 = New System.Windows.Forms.Panel
		Me.Label52 = New System.Windows.Forms.Label
		Me._Option_f_e_1 = New System.Windows.Forms.RadioButton
		Me._Option_f_e_0 = New System.Windows.Forms.RadioButton
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.btselok = New System.Windows.Forms.Button
		Me.Command3D1 = New System.Windows.Forms.Button
		Me.Frame3D10 = New System.Windows.Forms.Panel
		Me.Label50 = New System.Windows.Forms.Label
		Me.Check3D3 = New System.Windows.Forms.CheckBox
		Me.Check3D2 = New System.Windows.Forms.CheckBox
		Me.Check3D1 = New System.Windows.Forms.CheckBox
		Me.Frame3D3 = New System.Windows.Forms.Panel
		Me.Label51 = New System.Windows.Forms.Label
		Me.Text6 = New System.Windows.Forms.TextBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.ListView1 = New System.Windows.Forms.ListView
		Me.Label21 = New System.Windows.Forms.Label
		Me.BTvisu = New System.Windows.Forms.Button
		Me.btfermer = New System.Windows.Forms.Button
		Me.Framedate = New System.Windows.Forms.Panel
		Me.Label18 = New System.Windows.Forms.Label
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me._Label5_1 = New System.Windows.Forms.Label
		Me._Label3_1 = New System.Windows.Forms.Label
		Me.Frame3D9 = New System.Windows.Forms.Panel
		Me.Label41 = New System.Windows.Forms.Label
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Frame3D6 = New System.Windows.Forms.Panel
		Me.Label7 = New System.Windows.Forms.Label
		Me.pdoc = New System.Windows.Forms.Label
		Me.ndoc = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Framebanque = New System.Windows.Forms.Panel
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label42 = New System.Windows.Forms.Label
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Frame3D4 = New System.Windows.Forms.Panel
		Me.Label6 = New System.Windows.Forms.Label
		Me.Comboactes = New System.Windows.Forms.ComboBox
		Me.SSTab1 = New System.Windows.Forms.TabControl
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.Frame3D1 = New System.Windows.Forms.Panel
		Me.Label17 = New System.Windows.Forms.Label
		Me.Combopatient = New System.Windows.Forms.ComboBox
		Me.Comboorganisme = New System.Windows.Forms.ComboBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Frame3D2 = New System.Windows.Forms.Panel
		Me.Label19 = New System.Windows.Forms.Label
		Me.Checkimpayés = New System.Windows.Forms.CheckBox
		Me.SSCheckdate = New System.Windows.Forms.CheckBox
		Me.Checktotaux = New System.Windows.Forms.CheckBox
		Me.SSFrame_Totaux = New System.Windows.Forms.Panel
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.Frame3D5 = New System.Windows.Forms.Panel
		Me.Label38 = New System.Windows.Forms.Label
		Me.Checkafficheperiode = New System.Windows.Forms.CheckBox
		Me.Checkaffichenom = New System.Windows.Forms.CheckBox
		Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
		Me.Frame3D8 = New System.Windows.Forms.Panel
		Me.Label9 = New System.Windows.Forms.Label
		Me.Check1 = New System.Windows.Forms.CheckBox
		Me.Sélection = New System.Windows.Forms.Panel
		Me.Label40 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage
		Me.Frame3D7 = New System.Windows.Forms.Panel
		Me.Command1 = New System.Windows.Forms.Button
		Me.BTselectioncheque = New System.Windows.Forms.Button
		Me.btreglement = New System.Windows.Forms.Button
		Me.grid2 = New System.Windows.Forms.ListView
		Me.text0 = New System.Windows.Forms.Label
		Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Label5 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.Option_f_e = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Option_f_e_r = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Option_f_e_recette = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Option_f_e_totaux = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.Label4 = New System.Windows.Forms.Label
		Me.TLP0 = New System.Windows.Forms.TableLayoutPanel
		Me.Panelsup = New System.Windows.Forms.TableLayoutPanel
		Me.SSPanel2 = New System.Windows.Forms.Label
		Me.TLP1 = New System.Windows.Forms.TableLayoutPanel
		Me.TLP1_1 = New System.Windows.Forms.TableLayoutPanel
		Me.grid1 = New System.Windows.Forms.ListView
		Me.Panelreglement.SuspendLayout()
		Me.Panel3D4.SuspendLayout()
		Me.Frame3D11.SuspendLayout()
		Me.Frame3D14.SuspendLayout()
		Me.Frame3D13.SuspendLayout()
		CType(Me.DBGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSPanel8.SuspendLayout()
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.IxranixcDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SSFrame2.SuspendLayout()
		Me.Paneliste.SuspendLayout()
		Me.SSFrame1.SuspendLayout()
		Me.Frame3D10.SuspendLayout()
		Me.Frame3D3.SuspendLayout()
		Me.Framedate.SuspendLayout()
		Me.Frame3D9.SuspendLayout()
		Me.Frame3D6.SuspendLayout()
		Me.Framebanque.SuspendLayout()
		Me.Frame3D4.SuspendLayout()
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me.Frame3D1.SuspendLayout()
		Me.Frame3D2.SuspendLayout()
		Me.SSFrame_Totaux.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.Frame3D5.SuspendLayout()
		Me._SSTab1_TabPage2.SuspendLayout()
		Me.Frame3D8.SuspendLayout()
		Me.Sélection.SuspendLayout()
		Me._SSTab1_TabPage3.SuspendLayout()
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option_f_e, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option_f_e_r, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option_f_e_recette, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Option_f_e_totaux, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TLP0.SuspendLayout()
		Me.Panelsup.SuspendLayout()
		Me.TLP1.SuspendLayout()
		Me.TLP1_1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Command5, "Command5")
		Me.Command5.ForeColor = System.Drawing.Color.White
		Me.Command5.Name = "Command5"
		Me.ToolTip1.SetToolTip(Me.Command5, resources.GetString("Command5.ToolTip"))
		Me.Command5.UseVisualStyleBackColor = False
		'
		'_Option_f_e_totaux_1
		'
		Me._Option_f_e_totaux_1.BackColor = System.Drawing.Color.Transparent
		Me._Option_f_e_totaux_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_totaux_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e_totaux.SetIndex(Me._Option_f_e_totaux_1, CType(1, Short))
		resources.ApplyResources(Me._Option_f_e_totaux_1, "_Option_f_e_totaux_1")
		Me._Option_f_e_totaux_1.Name = "_Option_f_e_totaux_1"
		Me._Option_f_e_totaux_1.TabStop = True
		Me.ToolTip1.SetToolTip(Me._Option_f_e_totaux_1, resources.GetString("_Option_f_e_totaux_1.ToolTip"))
		Me._Option_f_e_totaux_1.UseVisualStyleBackColor = False
		'
		'_Option_f_e_totaux_0
		'
		Me._Option_f_e_totaux_0.BackColor = System.Drawing.Color.Transparent
		Me._Option_f_e_totaux_0.Checked = True
		Me._Option_f_e_totaux_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_totaux_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e_totaux.SetIndex(Me._Option_f_e_totaux_0, CType(0, Short))
		resources.ApplyResources(Me._Option_f_e_totaux_0, "_Option_f_e_totaux_0")
		Me._Option_f_e_totaux_0.Name = "_Option_f_e_totaux_0"
		Me._Option_f_e_totaux_0.TabStop = True
		Me.ToolTip1.SetToolTip(Me._Option_f_e_totaux_0, resources.GetString("_Option_f_e_totaux_0.ToolTip"))
		Me._Option_f_e_totaux_0.UseVisualStyleBackColor = False
		'
		'Panelreglement
		'
		resources.ApplyResources(Me.Panelreglement, "Panelreglement")
		Me.Panelreglement.BackColor = System.Drawing.Color.Red
		Me.Panelreglement.Controls.Add(Me.ListView2)
		Me.Panelreglement.Controls.Add(Me.BTannulerreglement)
		Me.Panelreglement.Controls.Add(Me.BTokreglement)
		Me.Panelreglement.Controls.Add(Me.Panel3D4)
		Me.Panelreglement.Controls.Add(Me.Frame3D11)
		Me.Panelreglement.Controls.Add(Me.Frame3D14)
		Me.Panelreglement.Controls.Add(Me.Frame3D13)
		Me.Panelreglement.Name = "Panelreglement"
		'
		'ListView2
		'
		Me.ListView2.Activation = System.Windows.Forms.ItemActivation.OneClick
		resources.ApplyResources(Me.ListView2, "ListView2")
		Me.ListView2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ListView2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ListView2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ListView2.FullRowSelect = True
		Me.ListView2.GridLines = True
		Me.ListView2.HotTracking = True
		Me.ListView2.HoverSelection = True
		Me.ListView2.LabelEdit = True
		Me.ListView2.LargeImageList = Me.ImageList1
		Me.ListView2.Name = "ListView2"
		Me.ListView2.SmallImageList = Me.ImageList1
		Me.ListView2.UseCompatibleStateImageBehavior = False
		Me.ListView2.View = System.Windows.Forms.View.Details
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "")
		Me.ImageList1.Images.SetKeyName(1, "Transparent.gif")
		Me.ImageList1.Images.SetKeyName(2, "")
		Me.ImageList1.Images.SetKeyName(3, "")
		'
		'BTannulerreglement
		'
		resources.ApplyResources(Me.BTannulerreglement, "BTannulerreglement")
		Me.BTannulerreglement.BackColor = System.Drawing.Color.Transparent
		Me.BTannulerreglement.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTannulerreglement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTannulerreglement.Name = "BTannulerreglement"
		Me.BTannulerreglement.UseVisualStyleBackColor = False
		'
		'BTokreglement
		'
		resources.ApplyResources(Me.BTokreglement, "BTokreglement")
		Me.BTokreglement.BackColor = System.Drawing.Color.Transparent
		Me.BTokreglement.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTokreglement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTokreglement.Name = "BTokreglement"
		Me.BTokreglement.UseVisualStyleBackColor = False
		'
		'Panel3D4
		'
		resources.ApplyResources(Me.Panel3D4, "Panel3D4")
		Me.Panel3D4.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.Panel3D4.Controls.Add(Me._Option_f_e_r_0)
		Me.Panel3D4.Controls.Add(Me._Option_f_e_r_1)
		Me.Panel3D4.Controls.Add(Me.Labelcompte)
		Me.Panel3D4.Controls.Add(Me.Label39)
		Me.Panel3D4.Name = "Panel3D4"
		'
		'_Option_f_e_r_0
		'
		Me._Option_f_e_r_0.BackColor = System.Drawing.SystemColors.Control
		Me._Option_f_e_r_0.Checked = True
		Me._Option_f_e_r_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_r_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e_r.SetIndex(Me._Option_f_e_r_0, CType(0, Short))
		resources.ApplyResources(Me._Option_f_e_r_0, "_Option_f_e_r_0")
		Me._Option_f_e_r_0.Name = "_Option_f_e_r_0"
		Me._Option_f_e_r_0.TabStop = True
		Me._Option_f_e_r_0.UseVisualStyleBackColor = False
		'
		'_Option_f_e_r_1
		'
		Me._Option_f_e_r_1.BackColor = System.Drawing.SystemColors.Control
		Me._Option_f_e_r_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_r_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e_r.SetIndex(Me._Option_f_e_r_1, CType(1, Short))
		resources.ApplyResources(Me._Option_f_e_r_1, "_Option_f_e_r_1")
		Me._Option_f_e_r_1.Name = "_Option_f_e_r_1"
		Me._Option_f_e_r_1.TabStop = True
		Me._Option_f_e_r_1.UseVisualStyleBackColor = False
		'
		'Labelcompte
		'
		Me.Labelcompte.BackColor = System.Drawing.SystemColors.Window
		Me.Labelcompte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Labelcompte.Cursor = System.Windows.Forms.Cursors.Default
		Me.Labelcompte.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Labelcompte, "Labelcompte")
		Me.Labelcompte.Name = "Labelcompte"
		'
		'Label39
		'
		Me.Label39.BackColor = System.Drawing.Color.Transparent
		Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label39, "Label39")
		Me.Label39.Name = "Label39"
		'
		'Frame3D11
		'
		Me.Frame3D11.BackColor = System.Drawing.Color.White
		Me.Frame3D11.Controls.Add(Me.Comboorga)
		Me.Frame3D11.Controls.Add(Me.Label47)
		resources.ApplyResources(Me.Frame3D11, "Frame3D11")
		Me.Frame3D11.Name = "Frame3D11"
		'
		'Comboorga
		'
		Me.Comboorga.BackColor = System.Drawing.SystemColors.Window
		Me.Comboorga.Cursor = System.Windows.Forms.Cursors.Default
		Me.Comboorga.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Comboorga.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Comboorga, "Comboorga")
		Me.Comboorga.Name = "Comboorga"
		'
		'Label47
		'
		resources.ApplyResources(Me.Label47, "Label47")
		Me.Label47.ForeColor = System.Drawing.Color.Navy
		Me.Label47.Name = "Label47"
		'
		'Frame3D14
		'
		resources.ApplyResources(Me.Frame3D14, "Frame3D14")
		Me.Frame3D14.BackColor = System.Drawing.Color.White
		Me.Frame3D14.Controls.Add(Me.Label49)
		Me.Frame3D14.Controls.Add(Me.Checkregle)
		Me.Frame3D14.Name = "Frame3D14"
		'
		'Label49
		'
		resources.ApplyResources(Me.Label49, "Label49")
		Me.Label49.ForeColor = System.Drawing.Color.Navy
		Me.Label49.Name = "Label49"
		'
		'Checkregle
		'
		Me.Checkregle.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Checkregle, "Checkregle")
		Me.Checkregle.Name = "Checkregle"
		'
		'Frame3D13
		'
		Me.Frame3D13.BackColor = System.Drawing.Color.White
		Me.Frame3D13.Controls.Add(Me.Text8)
		Me.Frame3D13.Controls.Add(Me.Text7)
		Me.Frame3D13.Controls.Add(Me.Label36)
		Me.Frame3D13.Controls.Add(Me.Label37)
		Me.Frame3D13.Controls.Add(Me.Label48)
		resources.ApplyResources(Me.Frame3D13, "Frame3D13")
		Me.Frame3D13.Name = "Frame3D13"
		'
		'Text8
		'
		Me.Text8.AcceptsReturn = True
		Me.Text8.BackColor = System.Drawing.SystemColors.Window
		Me.Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Text8, "Text8")
		Me.Text8.Name = "Text8"
		'
		'Text7
		'
		Me.Text7.AcceptsReturn = True
		Me.Text7.BackColor = System.Drawing.SystemColors.Window
		Me.Text7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Text7, "Text7")
		Me.Text7.Name = "Text7"
		'
		'Label36
		'
		Me.Label36.BackColor = System.Drawing.Color.Transparent
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label36, "Label36")
		Me.Label36.Name = "Label36"
		'
		'Label37
		'
		Me.Label37.BackColor = System.Drawing.Color.Transparent
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label37, "Label37")
		Me.Label37.Name = "Label37"
		'
		'Label48
		'
		resources.ApplyResources(Me.Label48, "Label48")
		Me.Label48.ForeColor = System.Drawing.Color.Navy
		Me.Label48.Name = "Label48"
		'
		'DBGrid1
		'
		Me.DBGrid1.AllowUserToAddRows = False
		Me.DBGrid1.AllowUserToDeleteRows = False
		Me.DBGrid1.BackgroundColor = System.Drawing.Color.Lavender
		Me.DBGrid1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		Me.DBGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.Panelsup.SetColumnSpan(Me.DBGrid1, 4)
		resources.ApplyResources(Me.DBGrid1, "DBGrid1")
		Me.DBGrid1.MultiSelect = False
		Me.DBGrid1.Name = "DBGrid1"
		Me.DBGrid1.ReadOnly = True
		Me.DBGrid1.Tag = "identpaiement"
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Command4, "Command4")
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Name = "Command4"
		Me.Command4.UseVisualStyleBackColor = True
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Command3, "Command3")
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Name = "Command3"
		Me.Command3.UseVisualStyleBackColor = True
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		resources.ApplyResources(Me.Command2, "Command2")
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Name = "Command2"
		Me.Command2.UseVisualStyleBackColor = True
		'
		'SSPanel8
		'
		Me.Panelsup.SetColumnSpan(Me.SSPanel8, 3)
		Me.SSPanel8.Controls.Add(Me.Text10)
		Me.SSPanel8.Controls.Add(Me.Text9)
		Me.SSPanel8.Controls.Add(Me.CheckBox_periode2)
		Me.SSPanel8.Controls.Add(Me.CheckBox_periode1)
		Me.SSPanel8.Controls.Add(Me.Label53)
		Me.SSPanel8.Controls.Add(Me.Command5)
		Me.SSPanel8.Controls.Add(Me.Label43)
		Me.SSPanel8.Controls.Add(Me.Label34)
		Me.SSPanel8.Controls.Add(Me.Label33)
		Me.SSPanel8.Controls.Add(Me.Label32)
		Me.SSPanel8.Controls.Add(Me.Label44)
		Me.SSPanel8.Controls.Add(Me.Label45)
		Me.SSPanel8.Controls.Add(Me.Label46)
		Me.SSPanel8.Controls.Add(Me.Label15)
		resources.ApplyResources(Me.SSPanel8, "SSPanel8")
		Me.SSPanel8.Name = "SSPanel8"
		'
		'Text10
		'
		Me.Text10.AcceptsReturn = True
		Me.Text10.BackColor = System.Drawing.SystemColors.Window
		Me.Text10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.Text10, "Text10")
		Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text10.Name = "Text10"
		'
		'Text9
		'
		Me.Text9.AcceptsReturn = True
		Me.Text9.BackColor = System.Drawing.SystemColors.Window
		Me.Text9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
		resources.ApplyResources(Me.Text9, "Text9")
		Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text9.Name = "Text9"
		'
		'CheckBox_periode2
		'
		resources.ApplyResources(Me.CheckBox_periode2, "CheckBox_periode2")
		Me.CheckBox_periode2.BackColor = System.Drawing.Color.Lavender
		Me.CheckBox_periode2.Name = "CheckBox_periode2"
		Me.CheckBox_periode2.UseVisualStyleBackColor = False
		'
		'CheckBox_periode1
		'
		resources.ApplyResources(Me.CheckBox_periode1, "CheckBox_periode1")
		Me.CheckBox_periode1.BackColor = System.Drawing.Color.Lavender
		Me.CheckBox_periode1.Name = "CheckBox_periode1"
		Me.CheckBox_periode1.UseVisualStyleBackColor = False
		'
		'Label53
		'
		resources.ApplyResources(Me.Label53, "Label53")
		Me.Label53.BackColor = System.Drawing.Color.Lavender
		Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label53.Name = "Label53"
		'
		'Label43
		'
		Me.Label43.BackColor = System.Drawing.Color.Transparent
		Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label43, "Label43")
		Me.Label43.Name = "Label43"
		'
		'Label34
		'
		Me.Label34.BackColor = System.Drawing.Color.Transparent
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label34, "Label34")
		Me.Label34.Name = "Label34"
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.Color.Transparent
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label33, "Label33")
		Me.Label33.Name = "Label33"
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.Color.Transparent
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label32, "Label32")
		Me.Label32.Name = "Label32"
		'
		'Label44
		'
		Me.Label44.BackColor = System.Drawing.Color.Transparent
		Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label44, "Label44")
		Me.Label44.Name = "Label44"
		'
		'Label45
		'
		Me.Label45.BackColor = System.Drawing.Color.Transparent
		Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label45, "Label45")
		Me.Label45.Name = "Label45"
		'
		'Label46
		'
		resources.ApplyResources(Me.Label46, "Label46")
		Me.Label46.BackColor = System.Drawing.Color.Lavender
		Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label46.Name = "Label46"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Lavender
		Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label15, "Label15")
		Me.Label15.Name = "Label15"
		'
		'BindingSource1
		'
		Me.BindingSource1.DataSource = Me.IxranixcDataSet
		Me.BindingSource1.Position = 0
		'
		'IxranixcDataSet
		'
		Me.IxranixcDataSet.DataSetName = "ixranixcDataSet"
		Me.IxranixcDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
		'
		'Timer5
		'
		Me.Timer5.Interval = 500
		'
		'btprint
		'
		resources.ApplyResources(Me.btprint, "btprint")
		Me.btprint.BackColor = System.Drawing.SystemColors.Control
		Me.btprint.Cursor = System.Windows.Forms.Cursors.Default
		Me.btprint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btprint.Name = "btprint"
		Me.btprint.UseVisualStyleBackColor = True
		'
		'SSFrame2
		'
		Me.SSFrame2.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.SSFrame2.Controls.Add(Me.Label20)
		Me.SSFrame2.Controls.Add(Me._Option_f_e_recette_1)
		Me.SSFrame2.Controls.Add(Me._Option_f_e_recette_0)
		Me.SSFrame2.Controls.Add(Me.SSCheck_uniq)
		Me.SSFrame2.Controls.Add(Me._Option_f_e_recette_2)
		resources.ApplyResources(Me.SSFrame2, "SSFrame2")
		Me.SSFrame2.Name = "SSFrame2"
		'
		'Label20
		'
		resources.ApplyResources(Me.Label20, "Label20")
		Me.Label20.ForeColor = System.Drawing.Color.Navy
		Me.Label20.Name = "Label20"
		'
		'_Option_f_e_recette_1
		'
		Me._Option_f_e_recette_1.BackColor = System.Drawing.Color.Transparent
		Me._Option_f_e_recette_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_recette_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e_recette.SetIndex(Me._Option_f_e_recette_1, CType(1, Short))
		resources.ApplyResources(Me._Option_f_e_recette_1, "_Option_f_e_recette_1")
		Me._Option_f_e_recette_1.Name = "_Option_f_e_recette_1"
		Me._Option_f_e_recette_1.TabStop = True
		Me._Option_f_e_recette_1.UseVisualStyleBackColor = False
		'
		'_Option_f_e_recette_0
		'
		Me._Option_f_e_recette_0.BackColor = System.Drawing.Color.Transparent
		Me._Option_f_e_recette_0.Checked = True
		Me._Option_f_e_recette_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_recette_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e_recette.SetIndex(Me._Option_f_e_recette_0, CType(0, Short))
		resources.ApplyResources(Me._Option_f_e_recette_0, "_Option_f_e_recette_0")
		Me._Option_f_e_recette_0.Name = "_Option_f_e_recette_0"
		Me._Option_f_e_recette_0.TabStop = True
		Me._Option_f_e_recette_0.UseVisualStyleBackColor = False
		'
		'SSCheck_uniq
		'
		Me.SSCheck_uniq.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.SSCheck_uniq, "SSCheck_uniq")
		Me.SSCheck_uniq.Name = "SSCheck_uniq"
		'
		'_Option_f_e_recette_2
		'
		Me._Option_f_e_recette_2.BackColor = System.Drawing.Color.White
		Me._Option_f_e_recette_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_recette_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e_recette.SetIndex(Me._Option_f_e_recette_2, CType(2, Short))
		resources.ApplyResources(Me._Option_f_e_recette_2, "_Option_f_e_recette_2")
		Me._Option_f_e_recette_2.Name = "_Option_f_e_recette_2"
		Me._Option_f_e_recette_2.TabStop = True
		Me._Option_f_e_recette_2.UseVisualStyleBackColor = False
		'
		'Paneliste
		'
		resources.ApplyResources(Me.Paneliste, "Paneliste")
		Me.Paneliste.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Paneliste.Controls.Add(Me.SSFrame1)
		Me.Paneliste.Controls.Add(Me.Text3)
		Me.Paneliste.Controls.Add(Me.btselok)
		Me.Paneliste.Controls.Add(Me.Command3D1)
		Me.Paneliste.Controls.Add(Me.Frame3D10)
		Me.Paneliste.Controls.Add(Me.Frame3D3)
		Me.Paneliste.Controls.Add(Me.ListView1)
		Me.Paneliste.Controls.Add(Me.Label21)
		Me.Paneliste.Name = "Paneliste"
		'
		'SSFrame1
		'
		resources.ApplyResources(Me.SSFrame1, "SSFrame1")
		Me.SSFrame1.BackColor = System.Drawing.Color.White
		Me.SSFrame1.Controls.Add(Me.Label52)
		Me.SSFrame1.Controls.Add(Me._Option_f_e_1)
		Me.SSFrame1.Controls.Add(Me._Option_f_e_0)
		Me.SSFrame1.Name = "SSFrame1"
		'
		'Label52
		'
		resources.ApplyResources(Me.Label52, "Label52")
		Me.Label52.ForeColor = System.Drawing.Color.Navy
		Me.Label52.Name = "Label52"
		'
		'_Option_f_e_1
		'
		Me._Option_f_e_1.BackColor = System.Drawing.Color.Transparent
		Me._Option_f_e_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e.SetIndex(Me._Option_f_e_1, CType(1, Short))
		resources.ApplyResources(Me._Option_f_e_1, "_Option_f_e_1")
		Me._Option_f_e_1.Name = "_Option_f_e_1"
		Me._Option_f_e_1.TabStop = True
		Me._Option_f_e_1.UseVisualStyleBackColor = True
		'
		'_Option_f_e_0
		'
		Me._Option_f_e_0.BackColor = System.Drawing.Color.Transparent
		Me._Option_f_e_0.Checked = True
		Me._Option_f_e_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option_f_e_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Option_f_e.SetIndex(Me._Option_f_e_0, CType(0, Short))
		resources.ApplyResources(Me._Option_f_e_0, "_Option_f_e_0")
		Me._Option_f_e_0.Name = "_Option_f_e_0"
		Me._Option_f_e_0.TabStop = True
		Me._Option_f_e_0.UseVisualStyleBackColor = True
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		resources.ApplyResources(Me.Text3, "Text3")
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Text3.Name = "Text3"
		'
		'btselok
		'
		resources.ApplyResources(Me.btselok, "btselok")
		Me.btselok.BackColor = System.Drawing.SystemColors.Control
		Me.btselok.Cursor = System.Windows.Forms.Cursors.Default
		Me.btselok.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btselok.Name = "btselok"
		Me.btselok.UseVisualStyleBackColor = True
		'
		'Command3D1
		'
		resources.ApplyResources(Me.Command3D1, "Command3D1")
		Me.Command3D1.BackColor = System.Drawing.Color.Transparent
		Me.Command3D1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3D1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3D1.Name = "Command3D1"
		Me.Command3D1.UseVisualStyleBackColor = False
		'
		'Frame3D10
		'
		Me.Frame3D10.BackColor = System.Drawing.Color.White
		Me.Frame3D10.Controls.Add(Me.Label50)
		Me.Frame3D10.Controls.Add(Me.Check3D3)
		Me.Frame3D10.Controls.Add(Me.Check3D2)
		Me.Frame3D10.Controls.Add(Me.Check3D1)
		resources.ApplyResources(Me.Frame3D10, "Frame3D10")
		Me.Frame3D10.Name = "Frame3D10"
		'
		'Label50
		'
		resources.ApplyResources(Me.Label50, "Label50")
		Me.Label50.ForeColor = System.Drawing.Color.Navy
		Me.Label50.Name = "Label50"
		'
		'Check3D3
		'
		Me.Check3D3.Checked = True
		Me.Check3D3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3D3.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Check3D3, "Check3D3")
		Me.Check3D3.Name = "Check3D3"
		Me.Check3D3.UseVisualStyleBackColor = True
		'
		'Check3D2
		'
		Me.Check3D2.Checked = True
		Me.Check3D2.CheckState = System.Windows.Forms.CheckState.Checked
		Me.Check3D2.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Check3D2, "Check3D2")
		Me.Check3D2.Name = "Check3D2"
		Me.Check3D2.UseVisualStyleBackColor = True
		'
		'Check3D1
		'
		Me.Check3D1.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Check3D1, "Check3D1")
		Me.Check3D1.Name = "Check3D1"
		Me.Check3D1.UseVisualStyleBackColor = True
		'
		'Frame3D3
		'
		Me.Frame3D3.BackColor = System.Drawing.Color.White
		Me.Frame3D3.Controls.Add(Me.Label51)
		Me.Frame3D3.Controls.Add(Me.Text6)
		Me.Frame3D3.Controls.Add(Me.Text4)
		Me.Frame3D3.Controls.Add(Me.Label24)
		Me.Frame3D3.Controls.Add(Me.Label25)
		resources.ApplyResources(Me.Frame3D3, "Frame3D3")
		Me.Frame3D3.Name = "Frame3D3"
		'
		'Label51
		'
		resources.ApplyResources(Me.Label51, "Label51")
		Me.Label51.ForeColor = System.Drawing.Color.Navy
		Me.Label51.Name = "Label51"
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BackColor = System.Drawing.SystemColors.Window
		Me.Text6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Text6, "Text6")
		Me.Text6.Name = "Text6"
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.SystemColors.Window
		Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Text4, "Text4")
		Me.Text4.Name = "Text4"
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label24, "Label24")
		Me.Label24.Name = "Label24"
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label25, "Label25")
		Me.Label25.Name = "Label25"
		'
		'ListView1
		'
		Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
		resources.ApplyResources(Me.ListView1, "ListView1")
		Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ListView1.FullRowSelect = True
		Me.ListView1.GridLines = True
		Me.ListView1.HotTracking = True
		Me.ListView1.HoverSelection = True
		Me.ListView1.LabelEdit = True
		Me.ListView1.LargeImageList = Me.ImageList1
		Me.ListView1.Name = "ListView1"
		Me.ListView1.SmallImageList = Me.ImageList1
		Me.ListView1.UseCompatibleStateImageBehavior = False
		Me.ListView1.View = System.Windows.Forms.View.Details
		'
		'Label21
		'
		resources.ApplyResources(Me.Label21, "Label21")
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label21.Name = "Label21"
		'
		'BTvisu
		'
		resources.ApplyResources(Me.BTvisu, "BTvisu")
		Me.BTvisu.BackColor = System.Drawing.Color.Transparent
		Me.BTvisu.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTvisu.FlatAppearance.BorderColor = System.Drawing.Color.Red
		Me.BTvisu.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTvisu.Name = "BTvisu"
		Me.BTvisu.UseVisualStyleBackColor = False
		'
		'btfermer
		'
		resources.ApplyResources(Me.btfermer, "btfermer")
		Me.btfermer.BackColor = System.Drawing.SystemColors.Control
		Me.btfermer.Cursor = System.Windows.Forms.Cursors.Default
		Me.btfermer.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btfermer.Name = "btfermer"
		Me.btfermer.UseVisualStyleBackColor = True
		'
		'Framedate
		'
		Me.Framedate.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Framedate.Controls.Add(Me.Label18)
		Me.Framedate.Controls.Add(Me.Text1)
		Me.Framedate.Controls.Add(Me.Text2)
		Me.Framedate.Controls.Add(Me._Label5_1)
		Me.Framedate.Controls.Add(Me._Label3_1)
		resources.ApplyResources(Me.Framedate, "Framedate")
		Me.Framedate.Name = "Framedate"
		'
		'Label18
		'
		resources.ApplyResources(Me.Label18, "Label18")
		Me.Label18.ForeColor = System.Drawing.Color.Navy
		Me.Label18.Name = "Label18"
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Text1, "Text1")
		Me.Text1.Name = "Text1"
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Text2, "Text2")
		Me.Text2.Name = "Text2"
		'
		'_Label5_1
		'
		Me._Label5_1.BackColor = System.Drawing.Color.Transparent
		Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label5.SetIndex(Me._Label5_1, CType(1, Short))
		resources.ApplyResources(Me._Label5_1, "_Label5_1")
		Me._Label5_1.Name = "_Label5_1"
		'
		'_Label3_1
		'
		Me._Label3_1.BackColor = System.Drawing.Color.Transparent
		Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
		resources.ApplyResources(Me._Label3_1, "_Label3_1")
		Me._Label3_1.Name = "_Label3_1"
		'
		'Frame3D9
		'
		Me.Frame3D9.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Frame3D9.Controls.Add(Me.Label41)
		Me.Frame3D9.Controls.Add(Me.Text5)
		resources.ApplyResources(Me.Frame3D9, "Frame3D9")
		Me.Frame3D9.Name = "Frame3D9"
		'
		'Label41
		'
		resources.ApplyResources(Me.Label41, "Label41")
		Me.Label41.ForeColor = System.Drawing.Color.Navy
		Me.Label41.Name = "Label41"
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.SystemColors.Window
		Me.Text5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Text5, "Text5")
		Me.Text5.Name = "Text5"
		'
		'Frame3D6
		'
		Me.Frame3D6.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Frame3D6.Controls.Add(Me.Label7)
		Me.Frame3D6.Controls.Add(Me.pdoc)
		Me.Frame3D6.Controls.Add(Me.ndoc)
		Me.Frame3D6.Controls.Add(Me.Label8)
		Me.Frame3D6.Controls.Add(Me.Label1)
		resources.ApplyResources(Me.Frame3D6, "Frame3D6")
		Me.Frame3D6.Name = "Frame3D6"
		'
		'Label7
		'
		resources.ApplyResources(Me.Label7, "Label7")
		Me.Label7.ForeColor = System.Drawing.Color.Navy
		Me.Label7.Name = "Label7"
		'
		'pdoc
		'
		Me.pdoc.BackColor = System.Drawing.SystemColors.Window
		Me.pdoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.pdoc.Cursor = System.Windows.Forms.Cursors.Default
		Me.pdoc.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.pdoc, "pdoc")
		Me.pdoc.Name = "pdoc"
		'
		'ndoc
		'
		Me.ndoc.BackColor = System.Drawing.SystemColors.Window
		Me.ndoc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ndoc.Cursor = System.Windows.Forms.Cursors.Default
		Me.ndoc.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.ndoc, "ndoc")
		Me.ndoc.Name = "ndoc"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label8, "Label8")
		Me.Label8.Name = "Label8"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		'
		'Framebanque
		'
		Me.Framebanque.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Framebanque.Controls.Add(Me.Label13)
		Me.Framebanque.Controls.Add(Me.Label27)
		Me.Framebanque.Controls.Add(Me.Label14)
		Me.Framebanque.Controls.Add(Me.Label42)
		Me.Framebanque.Controls.Add(Me.Combo1)
		Me.Framebanque.Controls.Add(Me.Label10)
		Me.Framebanque.Controls.Add(Me.Label12)
		Me.Framebanque.Controls.Add(Me.Label26)
		Me.Framebanque.Controls.Add(Me.Label28)
		Me.Framebanque.Controls.Add(Me.Label29)
		Me.Framebanque.Controls.Add(Me.Label30)
		Me.Framebanque.Controls.Add(Me.Label31)
		Me.Framebanque.Controls.Add(Me.Label11)
		resources.ApplyResources(Me.Framebanque, "Framebanque")
		Me.Framebanque.Name = "Framebanque"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Window
		Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label13, "Label13")
		Me.Label13.Name = "Label13"
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.SystemColors.Window
		Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label27, "Label27")
		Me.Label27.Name = "Label27"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Window
		Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label14, "Label14")
		Me.Label14.Name = "Label14"
		'
		'Label42
		'
		resources.ApplyResources(Me.Label42, "Label42")
		Me.Label42.ForeColor = System.Drawing.Color.Navy
		Me.Label42.Name = "Label42"
		'
		'Combo1
		'
		Me.Combo1.BackColor = System.Drawing.Color.White
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Combo1, "Combo1")
		Me.Combo1.Name = "Combo1"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label10, "Label10")
		Me.Label10.Name = "Label10"
		'
		'Label12
		'
		resources.ApplyResources(Me.Label12, "Label12")
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label12.Name = "Label12"
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.SystemColors.Window
		Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label26, "Label26")
		Me.Label26.Name = "Label26"
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.SystemColors.Window
		Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label28, "Label28")
		Me.Label28.Name = "Label28"
		'
		'Label29
		'
		resources.ApplyResources(Me.Label29, "Label29")
		Me.Label29.BackColor = System.Drawing.Color.Transparent
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label29.Name = "Label29"
		'
		'Label30
		'
		resources.ApplyResources(Me.Label30, "Label30")
		Me.Label30.BackColor = System.Drawing.Color.Transparent
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label30.Name = "Label30"
		'
		'Label31
		'
		resources.ApplyResources(Me.Label31, "Label31")
		Me.Label31.BackColor = System.Drawing.Color.Transparent
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label31.Name = "Label31"
		'
		'Label11
		'
		resources.ApplyResources(Me.Label11, "Label11")
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label11.Name = "Label11"
		'
		'Frame3D4
		'
		Me.Frame3D4.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Frame3D4.Controls.Add(Me.Label6)
		Me.Frame3D4.Controls.Add(Me.Comboactes)
		resources.ApplyResources(Me.Frame3D4, "Frame3D4")
		Me.Frame3D4.Name = "Frame3D4"
		'
		'Label6
		'
		resources.ApplyResources(Me.Label6, "Label6")
		Me.Label6.ForeColor = System.Drawing.Color.Navy
		Me.Label6.Name = "Label6"
		'
		'Comboactes
		'
		Me.Comboactes.BackColor = System.Drawing.SystemColors.Window
		Me.Comboactes.Cursor = System.Windows.Forms.Cursors.Default
		Me.Comboactes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Comboactes.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Comboactes, "Comboactes")
		Me.Comboactes.Name = "Comboactes"
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
		resources.ApplyResources(Me.SSTab1, "SSTab1")
		Me.SSTab1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.SSTab1.ImageList = Me.ImageList1
		Me.SSTab1.Multiline = True
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 2
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.BackColor = System.Drawing.Color.Gold
		Me._SSTab1_TabPage0.Controls.Add(Me.SSFrame2)
		Me._SSTab1_TabPage0.Controls.Add(Me.Frame3D1)
		Me._SSTab1_TabPage0.Controls.Add(Me.Frame3D2)
		Me._SSTab1_TabPage0.Controls.Add(Me.Frame3D6)
		Me._SSTab1_TabPage0.Controls.Add(Me.SSFrame_Totaux)
		Me._SSTab1_TabPage0.Controls.Add(Me.Framedate)
		resources.ApplyResources(Me._SSTab1_TabPage0, "_SSTab1_TabPage0")
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		'
		'Frame3D1
		'
		Me.Frame3D1.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Frame3D1.Controls.Add(Me.Label17)
		Me.Frame3D1.Controls.Add(Me.Combopatient)
		Me.Frame3D1.Controls.Add(Me.Comboorganisme)
		Me.Frame3D1.Controls.Add(Me.Label2)
		resources.ApplyResources(Me.Frame3D1, "Frame3D1")
		Me.Frame3D1.Name = "Frame3D1"
		'
		'Label17
		'
		resources.ApplyResources(Me.Label17, "Label17")
		Me.Label17.ForeColor = System.Drawing.Color.Navy
		Me.Label17.Name = "Label17"
		'
		'Combopatient
		'
		Me.Combopatient.BackColor = System.Drawing.Color.White
		Me.Combopatient.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combopatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		resources.ApplyResources(Me.Combopatient, "Combopatient")
		Me.Combopatient.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combopatient.Name = "Combopatient"
		'
		'Comboorganisme
		'
		Me.Comboorganisme.BackColor = System.Drawing.Color.White
		Me.Comboorganisme.Cursor = System.Windows.Forms.Cursors.Default
		Me.Comboorganisme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Comboorganisme.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.Comboorganisme, "Comboorganisme")
		Me.Comboorganisme.Name = "Comboorganisme"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.Name = "Label2"
		'
		'Frame3D2
		'
		Me.Frame3D2.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Frame3D2.Controls.Add(Me.Label19)
		Me.Frame3D2.Controls.Add(Me.Checkimpayés)
		Me.Frame3D2.Controls.Add(Me.SSCheckdate)
		Me.Frame3D2.Controls.Add(Me.Checktotaux)
		resources.ApplyResources(Me.Frame3D2, "Frame3D2")
		Me.Frame3D2.Name = "Frame3D2"
		'
		'Label19
		'
		resources.ApplyResources(Me.Label19, "Label19")
		Me.Label19.ForeColor = System.Drawing.Color.Navy
		Me.Label19.Name = "Label19"
		'
		'Checkimpayés
		'
		Me.Checkimpayés.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Checkimpayés, "Checkimpayés")
		Me.Checkimpayés.Name = "Checkimpayés"
		'
		'SSCheckdate
		'
		Me.SSCheckdate.Checked = True
		Me.SSCheckdate.CheckState = System.Windows.Forms.CheckState.Checked
		Me.SSCheckdate.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.SSCheckdate, "SSCheckdate")
		Me.SSCheckdate.Name = "SSCheckdate"
		'
		'Checktotaux
		'
		Me.Checktotaux.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Checktotaux, "Checktotaux")
		Me.Checktotaux.Name = "Checktotaux"
		'
		'SSFrame_Totaux
		'
		Me.SSFrame_Totaux.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.SSFrame_Totaux.Controls.Add(Me.Label35)
		Me.SSFrame_Totaux.Controls.Add(Me.Label23)
		Me.SSFrame_Totaux.Controls.Add(Me.Label22)
		Me.SSFrame_Totaux.Controls.Add(Me._Option_f_e_totaux_1)
		Me.SSFrame_Totaux.Controls.Add(Me._Option_f_e_totaux_0)
		resources.ApplyResources(Me.SSFrame_Totaux, "SSFrame_Totaux")
		Me.SSFrame_Totaux.Name = "SSFrame_Totaux"
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label35, "Label35")
		Me.Label35.ForeColor = System.Drawing.Color.Navy
		Me.Label35.Name = "Label35"
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Label23, "Label23")
		Me.Label23.ForeColor = System.Drawing.Color.Navy
		Me.Label23.Name = "Label23"
		'
		'Label22
		'
		resources.ApplyResources(Me.Label22, "Label22")
		Me.Label22.ForeColor = System.Drawing.Color.Navy
		Me.Label22.Name = "Label22"
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.BackColor = System.Drawing.Color.RoyalBlue
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame3D5)
		Me._SSTab1_TabPage1.Controls.Add(Me.Frame3D4)
		resources.ApplyResources(Me._SSTab1_TabPage1, "_SSTab1_TabPage1")
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		'
		'Frame3D5
		'
		Me.Frame3D5.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Frame3D5.Controls.Add(Me.Label38)
		Me.Frame3D5.Controls.Add(Me.Checkafficheperiode)
		Me.Frame3D5.Controls.Add(Me.Checkaffichenom)
		resources.ApplyResources(Me.Frame3D5, "Frame3D5")
		Me.Frame3D5.Name = "Frame3D5"
		'
		'Label38
		'
		resources.ApplyResources(Me.Label38, "Label38")
		Me.Label38.ForeColor = System.Drawing.Color.Navy
		Me.Label38.Name = "Label38"
		'
		'Checkafficheperiode
		'
		Me.Checkafficheperiode.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Checkafficheperiode, "Checkafficheperiode")
		Me.Checkafficheperiode.Name = "Checkafficheperiode"
		'
		'Checkaffichenom
		'
		Me.Checkaffichenom.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Checkaffichenom, "Checkaffichenom")
		Me.Checkaffichenom.Name = "Checkaffichenom"
		'
		'_SSTab1_TabPage2
		'
		Me._SSTab1_TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._SSTab1_TabPage2.Controls.Add(Me.Frame3D8)
		Me._SSTab1_TabPage2.Controls.Add(Me.Sélection)
		Me._SSTab1_TabPage2.Controls.Add(Me.Frame3D9)
		Me._SSTab1_TabPage2.Controls.Add(Me.Framebanque)
		resources.ApplyResources(Me._SSTab1_TabPage2, "_SSTab1_TabPage2")
		Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
		'
		'Frame3D8
		'
		Me.Frame3D8.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Frame3D8.Controls.Add(Me.Label9)
		Me.Frame3D8.Controls.Add(Me.Check1)
		resources.ApplyResources(Me.Frame3D8, "Frame3D8")
		Me.Frame3D8.Name = "Frame3D8"
		'
		'Label9
		'
		resources.ApplyResources(Me.Label9, "Label9")
		Me.Label9.ForeColor = System.Drawing.Color.Navy
		Me.Label9.Name = "Label9"
		'
		'Check1
		'
		Me.Check1.ForeColor = System.Drawing.Color.Navy
		resources.ApplyResources(Me.Check1, "Check1")
		Me.Check1.Name = "Check1"
		'
		'Sélection
		'
		Me.Sélection.BackColor = System.Drawing.SystemColors.ButtonHighlight
		Me.Sélection.Controls.Add(Me.Label40)
		Me.Sélection.Controls.Add(Me.Label16)
		resources.ApplyResources(Me.Sélection, "Sélection")
		Me.Sélection.Name = "Sélection"
		'
		'Label40
		'
		resources.ApplyResources(Me.Label40, "Label40")
		Me.Label40.ForeColor = System.Drawing.Color.Navy
		Me.Label40.Name = "Label40"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.Color.Maroon
		resources.ApplyResources(Me.Label16, "Label16")
		Me.Label16.Name = "Label16"
		'
		'_SSTab1_TabPage3
		'
		Me._SSTab1_TabPage3.BackColor = System.Drawing.Color.Red
		resources.ApplyResources(Me._SSTab1_TabPage3, "_SSTab1_TabPage3")
		Me._SSTab1_TabPage3.Controls.Add(Me.Frame3D7)
		Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
		'
		'Frame3D7
		'
		Me.Frame3D7.BackColor = System.Drawing.SystemColors.ButtonHighlight
		resources.ApplyResources(Me.Frame3D7, "Frame3D7")
		Me.Frame3D7.Name = "Frame3D7"
		'
		'Command1
		'
		resources.ApplyResources(Me.Command1, "Command1")
		Me.Command1.BackColor = System.Drawing.Color.Transparent
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Name = "Command1"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'BTselectioncheque
		'
		resources.ApplyResources(Me.BTselectioncheque, "BTselectioncheque")
		Me.BTselectioncheque.BackColor = System.Drawing.Color.Transparent
		Me.BTselectioncheque.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTselectioncheque.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTselectioncheque.Name = "BTselectioncheque"
		Me.BTselectioncheque.UseVisualStyleBackColor = False
		'
		'btreglement
		'
		resources.ApplyResources(Me.btreglement, "btreglement")
		Me.btreglement.BackColor = System.Drawing.Color.Transparent
		Me.btreglement.Cursor = System.Windows.Forms.Cursors.Default
		Me.btreglement.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btreglement.Name = "btreglement"
		Me.btreglement.UseVisualStyleBackColor = False
		'
		'grid2
		'
		Me.grid2.BackColor = System.Drawing.SystemColors.MenuHighlight
		Me.grid2.BorderStyle = System.Windows.Forms.BorderStyle.None
		resources.ApplyResources(Me.grid2, "grid2")
		Me.grid2.GridLines = True
		Me.grid2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.grid2.MultiSelect = False
		Me.grid2.Name = "grid2"
		Me.grid2.UseCompatibleStateImageBehavior = False
		Me.grid2.View = System.Windows.Forms.View.Details
		'
		'text0
		'
		Me.text0.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(43, Byte), Integer))
		Me.text0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.text0.Cursor = System.Windows.Forms.Cursors.Default
		Me.text0.ForeColor = System.Drawing.SystemColors.Window
		resources.ApplyResources(Me.text0, "text0")
		Me.text0.Name = "text0"
		'
		'Label4
		'
		resources.ApplyResources(Me.Label4, "Label4")
		Me.Label4.ForeColor = System.Drawing.Color.Navy
		Me.Label4.Name = "Label4"
		'
		'TLP0
		'
		resources.ApplyResources(Me.TLP0, "TLP0")
		Me.TLP0.Controls.Add(Me.Panelsup, 3, 0)
		Me.TLP0.Controls.Add(Me.TLP1, 0, 0)
		Me.TLP0.Controls.Add(Me.Panelreglement, 1, 0)
		Me.TLP0.Controls.Add(Me.Paneliste, 2, 0)
		Me.TLP0.Name = "TLP0"
		'
		'Panelsup
		'
		Me.Panelsup.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.Panelsup, "Panelsup")
		Me.Panelsup.Controls.Add(Me.grid1, 0, 1)
		Me.Panelsup.Controls.Add(Me.Command2, 3, 3)
		Me.Panelsup.Controls.Add(Me.Command3, 2, 3)
		Me.Panelsup.Controls.Add(Me.Command4, 1, 3)
		Me.Panelsup.Controls.Add(Me.DBGrid1, 0, 0)
		Me.Panelsup.Controls.Add(Me.SSPanel8, 1, 2)
		Me.Panelsup.Controls.Add(Me.SSPanel2, 1, 1)
		Me.Panelsup.Name = "Panelsup"
		'
		'SSPanel2
		'
		Me.SSPanel2.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
		resources.ApplyResources(Me.SSPanel2, "SSPanel2")
		Me.SSPanel2.BackColor = System.Drawing.Color.Lavender
		Me.SSPanel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panelsup.SetColumnSpan(Me.SSPanel2, 3)
		Me.SSPanel2.ForeColor = System.Drawing.Color.Navy
		Me.SSPanel2.ImageList = Me.ImageList1
		Me.SSPanel2.Name = "SSPanel2"
		'
		'TLP1
		'
		resources.ApplyResources(Me.TLP1, "TLP1")
		Me.TLP1.Controls.Add(Me.TLP1_1, 0, 1)
		Me.TLP1.Controls.Add(Me.SSTab1, 0, 0)
		Me.TLP1.Name = "TLP1"
		'
		'TLP1_1
		'
		resources.ApplyResources(Me.TLP1_1, "TLP1_1")
		Me.TLP1_1.Controls.Add(Me.btfermer, 5, 0)
		Me.TLP1_1.Controls.Add(Me.btprint, 4, 0)
		Me.TLP1_1.Controls.Add(Me.BTvisu, 3, 0)
		Me.TLP1_1.Controls.Add(Me.BTselectioncheque, 2, 0)
		Me.TLP1_1.Controls.Add(Me.Command1, 1, 0)
		Me.TLP1_1.Controls.Add(Me.btreglement, 0, 0)
		Me.TLP1_1.Name = "TLP1_1"
		'
		'grid1
		'
		Me.grid1.BackColor = System.Drawing.Color.Lavender
		resources.ApplyResources(Me.grid1, "grid1")
		Me.grid1.FullRowSelect = True
		Me.grid1.Name = "grid1"
		Me.Panelsup.SetRowSpan(Me.grid1, 3)
		Me.grid1.UseCompatibleStateImageBehavior = False
		Me.grid1.View = System.Windows.Forms.View.Details
		'
		'formetat
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.ActiveCaption
		Me.Controls.Add(Me.TLP0)
		Me.Controls.Add(Me.grid2)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.text0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.Color.Maroon
		Me.MinimizeBox = False
		Me.Name = "formetat"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
		Me.Panelreglement.ResumeLayout(False)
		Me.Panel3D4.ResumeLayout(False)
		Me.Frame3D11.ResumeLayout(False)
		Me.Frame3D14.ResumeLayout(False)
		Me.Frame3D13.ResumeLayout(False)
		Me.Frame3D13.PerformLayout()
		CType(Me.DBGrid1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSPanel8.ResumeLayout(False)
		Me.SSPanel8.PerformLayout()
		CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.IxranixcDataSet, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SSFrame2.ResumeLayout(False)
		Me.SSFrame2.PerformLayout()
		Me.Paneliste.ResumeLayout(False)
		Me.Paneliste.PerformLayout()
		Me.SSFrame1.ResumeLayout(False)
		Me.Frame3D10.ResumeLayout(False)
		Me.Frame3D3.ResumeLayout(False)
		Me.Frame3D3.PerformLayout()
		Me.Framedate.ResumeLayout(False)
		Me.Framedate.PerformLayout()
		Me.Frame3D9.ResumeLayout(False)
		Me.Frame3D9.PerformLayout()
		Me.Frame3D6.ResumeLayout(False)
		Me.Frame3D6.PerformLayout()
		Me.Framebanque.ResumeLayout(False)
		Me.Framebanque.PerformLayout()
		Me.Frame3D4.ResumeLayout(False)
		Me.Frame3D4.PerformLayout()
		Me.SSTab1.ResumeLayout(False)
		Me._SSTab1_TabPage0.ResumeLayout(False)
		Me.Frame3D1.ResumeLayout(False)
		Me.Frame3D1.PerformLayout()
		Me.Frame3D2.ResumeLayout(False)
		Me.Frame3D2.PerformLayout()
		Me.SSFrame_Totaux.ResumeLayout(False)
		Me.SSFrame_Totaux.PerformLayout()
		Me._SSTab1_TabPage1.ResumeLayout(False)
		Me.Frame3D5.ResumeLayout(False)
		Me.Frame3D5.PerformLayout()
		Me._SSTab1_TabPage2.ResumeLayout(False)
		Me.Frame3D8.ResumeLayout(False)
		Me.Frame3D8.PerformLayout()
		Me.Sélection.ResumeLayout(False)
		Me.Sélection.PerformLayout()
		Me._SSTab1_TabPage3.ResumeLayout(False)
		CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option_f_e, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option_f_e_r, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option_f_e_recette, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Option_f_e_totaux, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TLP0.ResumeLayout(False)
		Me.TLP0.PerformLayout()
		Me.Panelsup.ResumeLayout(False)
		Me.Panelsup.PerformLayout()
		Me.TLP1.ResumeLayout(False)
		Me.TLP1_1.ResumeLayout(False)
		Me.TLP1_1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
