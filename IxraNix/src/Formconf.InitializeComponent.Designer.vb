Partial Friend Class Formconf
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TableLayoutPanel0 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelIcones = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BTnouvelexam = New System.Windows.Forms.Button()
        Me.BTenregistrexam = New System.Windows.Forms.Button()
        Me.BTsupprimexam = New System.Windows.Forms.Button()
        Me.BTannulexam = New System.Windows.Forms.Button()
        Me.BTimprimer = New System.Windows.Forms.Button()
        Me.Bt_exporterliste = New System.Windows.Forms.Button()
        Me.Bt_ajoutpratasso = New System.Windows.Forms.Button()
        Me.BTfermexam = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._R_nom_0 = New System.Windows.Forms.TextBox()
        Me._R_nom_1 = New System.Windows.Forms.TextBox()
        Me._R_nom_2 = New System.Windows.Forms.TextBox()
        Me._R_nom_3 = New System.Windows.Forms.TextBox()
        Me._R_nom_4 = New System.Windows.Forms.TextBox()
        Me.btRecherche = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label_nbs = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._SSPanel3_0 = New System.Windows.Forms.Label()
        Me.Anom = New System.Windows.Forms.TextBox()
        Me._SSPanel3_1 = New System.Windows.Forms.Label()
        Me.Aprenom = New System.Windows.Forms.TextBox()
        Me._SSPanel3_2 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me._SSPanel4_2 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me._SSPanel5_1 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me._SSPanel5_0 = New System.Windows.Forms.Label()
        Me.Aadresse = New System.Windows.Forms.TextBox()
        Me._SSPanel5_2 = New System.Windows.Forms.Label()
        Me.Acp = New System.Windows.Forms.TextBox()
        Me._SSPanel5_3 = New System.Windows.Forms.Label()
        Me.ComboAville = New System.Windows.Forms.ComboBox()
        Me._SSPanel5_4 = New System.Windows.Forms.Label()
        Me.Atel = New System.Windows.Forms.TextBox()
        Me._SSPanel5_5 = New System.Windows.Forms.Label()
        Me.AtelP = New System.Windows.Forms.TextBox()
        Me._SSPanel7_0 = New System.Windows.Forms.Label()
        Me.Afax = New System.Windows.Forms.TextBox()
        Me._SSPanel7_1 = New System.Windows.Forms.Label()
        Me.Aemail = New System.Windows.Forms.TextBox()
        Me._SSPanel7_10 = New System.Windows.Forms.Label()
        Me.tbRPPS = New System.Windows.Forms.TextBox()
        Me.btRafraichir = New System.Windows.Forms.Button()
        Me.Label_ID = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.autres = New System.Windows.Forms.TextBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.Anote = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel0.SuspendLayout()
        Me.PanelIcones.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'ColorDialog1
        '
        '
        'TableLayoutPanel0
        '
        Me.TableLayoutPanel0.ColumnCount = 1
        Me.TableLayoutPanel0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel0.Controls.Add(Me.PanelIcones, 0, 0)
        Me.TableLayoutPanel0.Controls.Add(Me.SplitContainer2, 0, 1)
        Me.TableLayoutPanel0.RowCount = 2
        Me.TableLayoutPanel0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel0.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel0.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel0.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel0.Size = New System.Drawing.Size(900, 520)
        Me.TableLayoutPanel0.Name = "TableLayoutPanel0"
        Me.TableLayoutPanel0.TabIndex = 1
        '
        'PanelIcones
        '
        Me.PanelIcones.ColumnCount = 8
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.PanelIcones.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.PanelIcones.Controls.Add(Me.BTnouvelexam, 0, 0)
        Me.PanelIcones.Controls.Add(Me.BTenregistrexam, 1, 0)
        Me.PanelIcones.Controls.Add(Me.BTsupprimexam, 2, 0)
        Me.PanelIcones.Controls.Add(Me.BTannulexam, 3, 0)
        Me.PanelIcones.Controls.Add(Me.BTimprimer, 4, 0)
        Me.PanelIcones.Controls.Add(Me.Bt_exporterliste, 5, 0)
        Me.PanelIcones.Controls.Add(Me.Bt_ajoutpratasso, 6, 0)
        Me.PanelIcones.Controls.Add(Me.BTfermexam, 7, 0)
        Me.PanelIcones.RowCount = 1
        Me.PanelIcones.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelIcones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelIcones.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelIcones.Name = "PanelIcones"
        Me.PanelIcones.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer2.Size = New System.Drawing.Size(900, 490)
        Me.SplitContainer2.SplitterDistance = 420
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.TabIndex = 3
        '
        'Panel3
        '
        Me.Panel3.ColumnCount = 6
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.0!))
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.0!))
        Me.Panel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Panel3.Controls.Add(Me.Label3, 0, 0)
        Me.Panel3.Controls.Add(Me.Label4, 1, 0)
        Me.Panel3.Controls.Add(Me.Label5, 2, 0)
        Me.Panel3.Controls.Add(Me.Label6, 3, 0)
        Me.Panel3.Controls.Add(Me.Label7, 4, 0)
        Me.Panel3.Controls.Add(Me._R_nom_0, 0, 1)
        Me.Panel3.Controls.Add(Me._R_nom_1, 1, 1)
        Me.Panel3.Controls.Add(Me._R_nom_2, 2, 1)
        Me.Panel3.Controls.Add(Me._R_nom_3, 3, 1)
        Me.Panel3.Controls.Add(Me._R_nom_4, 4, 1)
        Me.Panel3.Controls.Add(Me.btRecherche, 5, 1)
        Me.Panel3.Controls.Add(Me.ListView1, 0, 2)
        Me.Panel3.SetColumnSpan(Me.ListView1, 6)
        Me.Panel3.Controls.Add(Me.Label_nbs, 0, 3)
        Me.Panel3.SetColumnSpan(Me.Label_nbs, 3)
        Me.Panel3.Controls.Add(Me.Label2, 3, 3)
        Me.Panel3.SetColumnSpan(Me.Label2, 3)
        Me.Panel3.RowCount = 4
        Me.Panel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.Panel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.Panel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.ColumnCount = 4
        Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.Panel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Panel2.Controls.Add(Me._SSPanel3_0, 0, 0)
        Me.Panel2.Controls.Add(Me.Anom, 1, 0)
        Me.Panel2.Controls.Add(Me._SSPanel3_1, 2, 0)
        Me.Panel2.Controls.Add(Me.Aprenom, 3, 0)
        Me.Panel2.Controls.Add(Me._SSPanel3_2, 0, 1)
        Me.Panel2.Controls.Add(Me.Combo2, 1, 1)
        Me.Panel2.Controls.Add(Me._SSPanel4_2, 2, 1)
        Me.Panel2.Controls.Add(Me.Combo3, 3, 1)
        Me.Panel2.Controls.Add(Me._SSPanel5_1, 0, 2)
        Me.Panel2.Controls.Add(Me.Combo1, 1, 2)
        Me.Panel2.SetColumnSpan(Me.Combo1, 3)
        Me.Panel2.Controls.Add(Me._SSPanel5_0, 0, 3)
        Me.Panel2.Controls.Add(Me.Aadresse, 1, 3)
        Me.Panel2.SetColumnSpan(Me.Aadresse, 3)
        Me.Panel2.Controls.Add(Me._SSPanel5_2, 0, 4)
        Me.Panel2.Controls.Add(Me.Acp, 1, 4)
        Me.Panel2.Controls.Add(Me._SSPanel5_3, 2, 4)
        Me.Panel2.Controls.Add(Me.ComboAville, 3, 4)
        Me.Panel2.Controls.Add(Me._SSPanel5_4, 0, 5)
        Me.Panel2.Controls.Add(Me.Atel, 1, 5)
        Me.Panel2.Controls.Add(Me._SSPanel5_5, 2, 5)
        Me.Panel2.Controls.Add(Me.AtelP, 3, 5)
        Me.Panel2.Controls.Add(Me._SSPanel7_0, 0, 6)
        Me.Panel2.Controls.Add(Me.Afax, 1, 6)
        Me.Panel2.Controls.Add(Me._SSPanel7_1, 2, 6)
        Me.Panel2.Controls.Add(Me.Aemail, 3, 6)
        Me.Panel2.Controls.Add(Me._SSPanel7_10, 0, 7)
        Me.Panel2.Controls.Add(Me.tbRPPS, 1, 7)
        Me.Panel2.Controls.Add(Me.btRafraichir, 2, 7)
        Me.Panel2.Controls.Add(Me.Label_ID, 3, 7)
        Me.Panel2.Controls.Add(Me._Label1_0, 0, 8)
        Me.Panel2.Controls.Add(Me.autres, 1, 8)
        Me.Panel2.SetColumnSpan(Me.autres, 3)
        Me.Panel2.Controls.Add(Me.Check1, 1, 9)
        Me.Panel2.SetColumnSpan(Me.Check1, 3)
        Me.Panel2.Controls.Add(Me._Label1_1, 0, 10)
        Me.Panel2.Controls.Add(Me.Anote, 1, 10)
        Me.Panel2.SetColumnSpan(Me.Anote, 3)
        Me.Panel2.SetRowSpan(Me.Anote, 2)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1, 0, 12)
        Me.Panel2.SetColumnSpan(Me.TableLayoutPanel1, 4)
        Me.Panel2.RowCount = 13
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Panel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 5
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 2, 0)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'BTnouvelexam
        '
        Me.BTnouvelexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTnouvelexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTnouvelexam.UseVisualStyleBackColor = False
        Me.BTnouvelexam.Text = "&Nouveau"
        Me.BTnouvelexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTnouvelexam.Name = "BTnouvelexam"
        Me.BTnouvelexam.TabIndex = 7
        '
        'BTenregistrexam
        '
        Me.BTenregistrexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTenregistrexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTenregistrexam.UseVisualStyleBackColor = False
        Me.BTenregistrexam.Text = "&Enregistrer"
        Me.BTenregistrexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTenregistrexam.Name = "BTenregistrexam"
        Me.BTenregistrexam.TabIndex = 8
        '
        'BTsupprimexam
        '
        Me.BTsupprimexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTsupprimexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTsupprimexam.UseVisualStyleBackColor = False
        Me.BTsupprimexam.Text = "Su&pprimer"
        Me.BTsupprimexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTsupprimexam.Name = "BTsupprimexam"
        Me.BTsupprimexam.TabIndex = 9
        '
        'BTannulexam
        '
        Me.BTannulexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTannulexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTannulexam.UseVisualStyleBackColor = False
        Me.BTannulexam.Text = "&Annuler"
        Me.BTannulexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTannulexam.Name = "BTannulexam"
        Me.BTannulexam.TabIndex = 10
        '
        'BTimprimer
        '
        Me.BTimprimer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTimprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.BTimprimer.UseVisualStyleBackColor = False
        Me.BTimprimer.Text = "&Imprimer"
        Me.BTimprimer.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTimprimer.Name = "BTimprimer"
        Me.BTimprimer.TabIndex = 11
        '
        'Bt_exporterliste
        '
        Me.Bt_exporterliste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_exporterliste.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_exporterliste.UseVisualStyleBackColor = False
        Me.Bt_exporterliste.Text = "E&xporter la liste"
        Me.Bt_exporterliste.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Bt_exporterliste.Name = "Bt_exporterliste"
        Me.Bt_exporterliste.TabIndex = 12
        '
        'Bt_ajoutpratasso
        '
        Me.Bt_ajoutpratasso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt_ajoutpratasso.Margin = New System.Windows.Forms.Padding(0)
        Me.Bt_ajoutpratasso.UseVisualStyleBackColor = False
        Me.Bt_ajoutpratasso.Text = "Praticien associé"
        Me.Bt_ajoutpratasso.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Bt_ajoutpratasso.Name = "Bt_ajoutpratasso"
        Me.Bt_ajoutpratasso.TabIndex = 13
        '
        'BTfermexam
        '
        Me.BTfermexam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BTfermexam.Margin = New System.Windows.Forms.Padding(0)
        Me.BTfermexam.UseVisualStyleBackColor = False
        Me.BTfermexam.Text = "Fer&mer"
        Me.BTfermexam.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.BTfermexam.Name = "BTfermexam"
        Me.BTfermexam.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.AutoSize = True
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label3.Text = "Nom"
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.AutoSize = True
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label4.Text = "Spécialité"
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.AutoSize = True
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label5.Text = "CP"
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.AutoSize = True
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label6.Text = "Ville"
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.AutoSize = True
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label7.Text = "Téléphone"
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 19
        '
        '_R_nom_0
        '
        Me._R_nom_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._R_nom_0.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._R_nom_0.Name = "_R_nom_0"
        Me._R_nom_0.TabIndex = 20
        '
        '_R_nom_1
        '
        Me._R_nom_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._R_nom_1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._R_nom_1.Name = "_R_nom_1"
        Me._R_nom_1.TabIndex = 21
        '
        '_R_nom_2
        '
        Me._R_nom_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._R_nom_2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._R_nom_2.Name = "_R_nom_2"
        Me._R_nom_2.TabIndex = 22
        '
        '_R_nom_3
        '
        Me._R_nom_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._R_nom_3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._R_nom_3.Name = "_R_nom_3"
        Me._R_nom_3.TabIndex = 23
        '
        '_R_nom_4
        '
        Me._R_nom_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._R_nom_4.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me._R_nom_4.Name = "_R_nom_4"
        Me._R_nom_4.TabIndex = 24
        '
        'btRecherche
        '
        Me.btRecherche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btRecherche.Margin = New System.Windows.Forms.Padding(0)
        Me.btRecherche.UseVisualStyleBackColor = False
        Me.btRecherche.Text = "?"
        Me.btRecherche.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btRecherche.Name = "btRecherche"
        Me.btRecherche.TabIndex = 25
        '
        'ListView1
        '
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Name = "ListView1"
        Me.ListView1.TabIndex = 26
        '
        'Label_nbs
        '
        Me.Label_nbs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_nbs.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_nbs.AutoSize = True
        Me.Label_nbs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_nbs.Text = ""
        Me.Label_nbs.ForeColor = System.Drawing.Color.Navy
        Me.Label_nbs.BackColor = System.Drawing.Color.Transparent
        Me.Label_nbs.Name = "Label_nbs"
        Me.Label_nbs.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.AutoSize = True
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Text = ""
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 28
        '
        '_SSPanel3_0
        '
        Me._SSPanel3_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_0.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_0.AutoSize = True
        Me._SSPanel3_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_0.Text = "Nom"
        Me._SSPanel3_0.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_0.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_0.Name = "_SSPanel3_0"
        Me._SSPanel3_0.TabIndex = 29
        '
        'Anom
        '
        Me.Anom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Anom.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Anom.Name = "Anom"
        Me.Anom.TabIndex = 30
        '
        '_SSPanel3_1
        '
        Me._SSPanel3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_1.AutoSize = True
        Me._SSPanel3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_1.Text = "Prénom"
        Me._SSPanel3_1.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_1.Name = "_SSPanel3_1"
        Me._SSPanel3_1.TabIndex = 31
        '
        'Aprenom
        '
        Me.Aprenom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aprenom.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Aprenom.Name = "Aprenom"
        Me.Aprenom.TabIndex = 32
        '
        '_SSPanel3_2
        '
        Me._SSPanel3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel3_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel3_2.AutoSize = True
        Me._SSPanel3_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel3_2.Text = "Civilité"
        Me._SSPanel3_2.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel3_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel3_2.Name = "_SSPanel3_2"
        Me._SSPanel3_2.TabIndex = 33
        '
        'Combo2
        '
        Me.Combo2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combo2.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.TabIndex = 34
        '
        '_SSPanel4_2
        '
        Me._SSPanel4_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel4_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel4_2.AutoSize = True
        Me._SSPanel4_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel4_2.Text = "Titre"
        Me._SSPanel4_2.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel4_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel4_2.Name = "_SSPanel4_2"
        Me._SSPanel4_2.TabIndex = 35
        '
        'Combo3
        '
        Me.Combo3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combo3.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.TabIndex = 36
        '
        '_SSPanel5_1
        '
        Me._SSPanel5_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel5_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel5_1.AutoSize = True
        Me._SSPanel5_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel5_1.Text = "Spécialité"
        Me._SSPanel5_1.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel5_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel5_1.Name = "_SSPanel5_1"
        Me._SSPanel5_1.TabIndex = 37
        '
        'Combo1
        '
        Me.Combo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Combo1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Combo1.Sorted = True
        Me.Combo1.Name = "Combo1"
        Me.Combo1.TabIndex = 38
        '
        '_SSPanel5_0
        '
        Me._SSPanel5_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel5_0.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel5_0.AutoSize = True
        Me._SSPanel5_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel5_0.Text = "Adresse"
        Me._SSPanel5_0.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel5_0.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel5_0.Name = "_SSPanel5_0"
        Me._SSPanel5_0.TabIndex = 39
        '
        'Aadresse
        '
        Me.Aadresse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aadresse.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Aadresse.Name = "Aadresse"
        Me.Aadresse.TabIndex = 40
        '
        '_SSPanel5_2
        '
        Me._SSPanel5_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel5_2.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel5_2.AutoSize = True
        Me._SSPanel5_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel5_2.Text = "Code postal"
        Me._SSPanel5_2.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel5_2.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel5_2.Name = "_SSPanel5_2"
        Me._SSPanel5_2.TabIndex = 41
        '
        'Acp
        '
        Me.Acp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Acp.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Acp.Name = "Acp"
        Me.Acp.TabIndex = 42
        '
        '_SSPanel5_3
        '
        Me._SSPanel5_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel5_3.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel5_3.AutoSize = True
        Me._SSPanel5_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel5_3.Text = "Ville"
        Me._SSPanel5_3.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel5_3.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel5_3.Name = "_SSPanel5_3"
        Me._SSPanel5_3.TabIndex = 43
        '
        'ComboAville
        '
        Me.ComboAville.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboAville.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.ComboAville.Name = "ComboAville"
        Me.ComboAville.TabIndex = 44
        '
        '_SSPanel5_4
        '
        Me._SSPanel5_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel5_4.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel5_4.AutoSize = True
        Me._SSPanel5_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel5_4.Text = "Tél."
        Me._SSPanel5_4.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel5_4.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel5_4.Name = "_SSPanel5_4"
        Me._SSPanel5_4.TabIndex = 45
        '
        'Atel
        '
        Me.Atel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Atel.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Atel.Name = "Atel"
        Me.Atel.TabIndex = 46
        '
        '_SSPanel5_5
        '
        Me._SSPanel5_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel5_5.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel5_5.AutoSize = True
        Me._SSPanel5_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel5_5.Text = "Tél. port."
        Me._SSPanel5_5.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel5_5.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel5_5.Name = "_SSPanel5_5"
        Me._SSPanel5_5.TabIndex = 47
        '
        'AtelP
        '
        Me.AtelP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AtelP.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.AtelP.Name = "AtelP"
        Me.AtelP.TabIndex = 48
        '
        '_SSPanel7_0
        '
        Me._SSPanel7_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel7_0.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel7_0.AutoSize = True
        Me._SSPanel7_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel7_0.Text = "Fax"
        Me._SSPanel7_0.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel7_0.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel7_0.Name = "_SSPanel7_0"
        Me._SSPanel7_0.TabIndex = 49
        '
        'Afax
        '
        Me.Afax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Afax.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Afax.Name = "Afax"
        Me.Afax.TabIndex = 50
        '
        '_SSPanel7_1
        '
        Me._SSPanel7_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel7_1.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel7_1.AutoSize = True
        Me._SSPanel7_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel7_1.Text = "E-mail"
        Me._SSPanel7_1.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel7_1.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel7_1.Name = "_SSPanel7_1"
        Me._SSPanel7_1.TabIndex = 51
        '
        'Aemail
        '
        Me.Aemail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Aemail.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.Aemail.Name = "Aemail"
        Me.Aemail.TabIndex = 52
        '
        '_SSPanel7_10
        '
        Me._SSPanel7_10.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SSPanel7_10.Margin = New System.Windows.Forms.Padding(0)
        Me._SSPanel7_10.AutoSize = True
        Me._SSPanel7_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._SSPanel7_10.Text = "RPPS"
        Me._SSPanel7_10.ForeColor = System.Drawing.Color.Navy
        Me._SSPanel7_10.BackColor = System.Drawing.Color.Transparent
        Me._SSPanel7_10.Name = "_SSPanel7_10"
        Me._SSPanel7_10.TabIndex = 53
        '
        'tbRPPS
        '
        Me.tbRPPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRPPS.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.tbRPPS.MaxLength = 12
        Me.tbRPPS.Name = "tbRPPS"
        Me.tbRPPS.TabIndex = 54
        '
        'btRafraichir
        '
        Me.btRafraichir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btRafraichir.Margin = New System.Windows.Forms.Padding(0)
        Me.btRafraichir.UseVisualStyleBackColor = False
        Me.btRafraichir.Text = "Annuaire"
        Me.btRafraichir.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btRafraichir.Name = "btRafraichir"
        Me.btRafraichir.TabIndex = 55
        '
        'Label_ID
        '
        Me.Label_ID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_ID.Margin = New System.Windows.Forms.Padding(0)
        Me.Label_ID.AutoSize = True
        Me.Label_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_ID.Text = ""
        Me.Label_ID.ForeColor = System.Drawing.Color.Navy
        Me.Label_ID.BackColor = System.Drawing.Color.Transparent
        Me.Label_ID.Name = "Label_ID"
        Me.Label_ID.TabIndex = 56
        '
        '_Label1_0
        '
        Me._Label1_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_0.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_0.AutoSize = True
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label1_0.Text = "Autres"
        Me._Label1_0.ForeColor = System.Drawing.Color.Navy
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.TabIndex = 57
        '
        'autres
        '
        Me.autres.Dock = System.Windows.Forms.DockStyle.Fill
        Me.autres.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.autres.Name = "autres"
        Me.autres.TabIndex = 58
        '
        'Check1
        '
        Me.Check1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Check1.Margin = New System.Windows.Forms.Padding(0)
        Me.Check1.AutoSize = True
        Me.Check1.Text = "Convention médecin traitant"
        Me.Check1.ForeColor = System.Drawing.Color.Navy
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.Name = "Check1"
        Me.Check1.TabIndex = 59
        '
        '_Label1_1
        '
        Me._Label1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(0)
        Me._Label1_1.AutoSize = True
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._Label1_1.Text = "Note"
        Me._Label1_1.ForeColor = System.Drawing.Color.Navy
        Me._Label1_1.BackColor = System.Drawing.Color.Transparent
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.TabIndex = 60
        '
        'Anote
        '
        Me.Anote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Anote.Margin = New System.Windows.Forms.Padding(0)
        Me.Anote.Multiline = True
        Me.Anote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Anote.Name = "Anote"
        Me.Anote.TabIndex = 61
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Margin = New System.Windows.Forms.Padding(0)
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Text = "Médecin traitant"
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 62
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Margin = New System.Windows.Forms.Padding(0)
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Text = "Praticien associé"
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 63
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Margin = New System.Windows.Forms.Padding(0)
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Text = "Sélectionner"
        Me.Button3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 64
        '
        'Panel1
        '
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Visible = False
        Me.Panel1.Size = New System.Drawing.Size(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 65
        '
        'Formconf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel0)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Formconf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confrères"
        Me.TableLayoutPanel0.ResumeLayout(False)
        Me.TableLayoutPanel0.PerformLayout()
        Me.PanelIcones.ResumeLayout(False)
        Me.PanelIcones.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
