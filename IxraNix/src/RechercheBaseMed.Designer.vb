<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RechercheBaseMed
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TLP3 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbDico = New System.Windows.Forms.ComboBox()
        Me.ListeRecherche = New System.Windows.Forms.ListView()
        Me.tbRech = New System.Windows.Forms.TextBox()
        Me._lblDans_1 = New System.Windows.Forms.Label()
        Me.cbAvecSupPat = New System.Windows.Forms.CheckBox()
        Me.cbAvecSupOrdo = New System.Windows.Forms.CheckBox()
        Me.PTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TLP3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TLP3
        '
        Me.TLP3.ColumnCount = 4
        Me.TLP3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TLP3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TLP3.Controls.Add(Me.cmbDico, 3, 0)
        Me.TLP3.Controls.Add(Me.ListeRecherche, 0, 1)
        Me.TLP3.Controls.Add(Me.tbRech, 1, 0)
        Me.TLP3.Controls.Add(Me._lblDans_1, 2, 0)
        Me.TLP3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLP3.Location = New System.Drawing.Point(0, 0)
        Me.TLP3.Margin = New System.Windows.Forms.Padding(0)
        Me.TLP3.Name = "TLP3"
        Me.TLP3.RowCount = 2
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TLP3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TLP3.Size = New System.Drawing.Size(298, 355)
        Me.TLP3.TabIndex = 25
        '
        'cmbDico
        '
        Me.cmbDico.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbDico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDico.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbDico.Items.AddRange(New Object() {"Toutes les bases", "La base Personnelle", "La base AMM", "La base CIM10", "La base CISP"})
        Me.cmbDico.Location = New System.Drawing.Point(200, 3)
        Me.cmbDico.Name = "cmbDico"
        Me.cmbDico.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbDico.Size = New System.Drawing.Size(95, 21)
        Me.cmbDico.TabIndex = 15
        '
        'ListeRecherche
        '
        Me.ListeRecherche.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TLP3.SetColumnSpan(Me.ListeRecherche, 4)
        Me.ListeRecherche.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListeRecherche.FullRowSelect = True
        Me.ListeRecherche.GridLines = True
        Me.ListeRecherche.HideSelection = False
        Me.ListeRecherche.Location = New System.Drawing.Point(0, 27)
        Me.ListeRecherche.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.ListeRecherche.Name = "ListeRecherche"
        Me.ListeRecherche.Size = New System.Drawing.Size(295, 328)
        Me.ListeRecherche.TabIndex = 0
        Me.ListeRecherche.UseCompatibleStateImageBehavior = False
        Me.ListeRecherche.View = System.Windows.Forms.View.Details
        '
        'tbRech
        '
        Me.tbRech.AcceptsReturn = True
        Me.tbRech.BackColor = System.Drawing.SystemColors.Window
        Me.tbRech.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbRech.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRech.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbRech.Location = New System.Drawing.Point(0, 3)
        Me.tbRech.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.tbRech.MaxLength = 0
        Me.tbRech.Name = "tbRech"
        Me.tbRech.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbRech.Size = New System.Drawing.Size(161, 20)
        Me.tbRech.TabIndex = 14
        '
        'lblDans_1
        '
        Me._lblDans_1.AutoSize = True
        Me._lblDans_1.BackColor = System.Drawing.Color.Transparent
        Me._lblDans_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblDans_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDans_1.Location = New System.Drawing.Point(164, 6)
        Me._lblDans_1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me._lblDans_1.Name = "_lblDans_1"
        Me._lblDans_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDans_1.Size = New System.Drawing.Size(30, 21)
        Me._lblDans_1.TabIndex = 15
        Me._lblDans_1.Text = "dans"
        Me._lblDans_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cbAvecSupPat
        '
        Me.cbAvecSupPat.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.cbAvecSupPat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAvecSupPat.Location = New System.Drawing.Point(0, 0)
        Me.cbAvecSupPat.Name = "cbAvecSupPat"
        Me.cbAvecSupPat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbAvecSupPat.Size = New System.Drawing.Size(321, 17)
        Me.cbAvecSupPat.TabIndex = 17
        Me.cbAvecSupPat.Text = "Inclure les éléments qui ont été supprimés du dossier patient"
        Me.cbAvecSupPat.UseVisualStyleBackColor = False
        '
        'cbAvecSupOrdo
        '
        Me.cbAvecSupOrdo.BackColor = System.Drawing.SystemColors.Control
        Me.cbAvecSupOrdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAvecSupOrdo.Location = New System.Drawing.Point(0, 0)
        Me.cbAvecSupOrdo.Name = "cbAvecSupOrdo"
        Me.cbAvecSupOrdo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbAvecSupOrdo.Size = New System.Drawing.Size(329, 17)
        Me.cbAvecSupOrdo.TabIndex = 18
        Me.cbAvecSupOrdo.Text = "Inclure les éléments qui ont été supprimés de l'ordonnance"
        Me.cbAvecSupOrdo.UseVisualStyleBackColor = False
        '
        'PTimer
        '
        Me.PTimer.Interval = 900
        '
        'RechercheBaseMed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TLP3)
        Me.Name = "RechercheBaseMed"
        Me.Size = New System.Drawing.Size(298, 355)
        Me.TLP3.ResumeLayout(False)
        Me.TLP3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TLP3 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents cmbDico As System.Windows.Forms.ComboBox
    Public WithEvents ListeRecherche As System.Windows.Forms.ListView
    Public WithEvents tbRech As System.Windows.Forms.TextBox
    Public WithEvents _lblDans_1 As System.Windows.Forms.Label
    Public WithEvents cbAvecSupPat As System.Windows.Forms.CheckBox
    Public WithEvents cbAvecSupOrdo As System.Windows.Forms.CheckBox
    Public WithEvents PTimer As System.Windows.Forms.Timer

End Class
