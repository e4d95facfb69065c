<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Formparam
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents SSPanel1 As System.Windows.Forms.Panel
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents btprop As System.Windows.Forms.Button
    Public WithEvents btetete As System.Windows.Forms.Button
    Public WithEvents btdossier As System.Windows.Forms.Button
    Public WithEvents btconsult As System.Windows.Forms.Button
    Public WithEvents btordo As System.Windows.Forms.Button
    Public WithEvents btbio As System.Windows.Forms.Button
    Public WithEvents btcompta As System.Windows.Forms.Button
    Public WithEvents btbcb As System.Windows.Forms.Button
    Public WithEvents btvidal As System.Windows.Forms.Button
    Public WithEvents btag2035 As System.Windows.Forms.Button
    Public WithEvents btsauvegarde As System.Windows.Forms.Button
    Public WithEvents btteleservices As System.Windows.Forms.Button
    Public WithEvents bttypesdmp As System.Windows.Forms.Button
    Public WithEvents btusers As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SSPanel1 = New System.Windows.Forms.Panel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.btprop = New System.Windows.Forms.Button()
        Me.btetete = New System.Windows.Forms.Button()
        Me.btdossier = New System.Windows.Forms.Button()
        Me.btconsult = New System.Windows.Forms.Button()
        Me.btordo = New System.Windows.Forms.Button()
        Me.btbio = New System.Windows.Forms.Button()
        Me.btcompta = New System.Windows.Forms.Button()
        Me.btbcb = New System.Windows.Forms.Button()
        Me.btvidal = New System.Windows.Forms.Button()
        Me.btag2035 = New System.Windows.Forms.Button()
        Me.btsauvegarde = New System.Windows.Forms.Button()
        Me.btteleservices = New System.Windows.Forms.Button()
        Me.bttypesdmp = New System.Windows.Forms.Button()
        Me.btusers = New System.Windows.Forms.Button()
        Me.SSPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(340, 28)
        Me.Label1.Text = "Paramètres"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(340, 20)
        Me.Label2.Text = "Choisissez les paramètres à modifier"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btprop
        '
        Me.btprop.Location = New System.Drawing.Point(20, 8)
        Me.btprop.Name = "btprop"
        Me.btprop.Size = New System.Drawing.Size(300, 26)
        Me.btprop.TabIndex = 0
        Me.btprop.Text = "Propriétés générales"
        Me.SSPanel1.Controls.Add(Me.btprop)
        '
        'btetete
        '
        Me.btetete.Location = New System.Drawing.Point(20, 38)
        Me.btetete.Name = "btetete"
        Me.btetete.Size = New System.Drawing.Size(300, 26)
        Me.btetete.TabIndex = 1
        Me.btetete.Text = "En-têtes des impressions"
        Me.SSPanel1.Controls.Add(Me.btetete)
        '
        'btdossier
        '
        Me.btdossier.Location = New System.Drawing.Point(20, 68)
        Me.btdossier.Name = "btdossier"
        Me.btdossier.Size = New System.Drawing.Size(300, 26)
        Me.btdossier.TabIndex = 2
        Me.btdossier.Text = "Dossier patient"
        Me.SSPanel1.Controls.Add(Me.btdossier)
        '
        'btconsult
        '
        Me.btconsult.Location = New System.Drawing.Point(20, 98)
        Me.btconsult.Name = "btconsult"
        Me.btconsult.Size = New System.Drawing.Size(300, 26)
        Me.btconsult.TabIndex = 3
        Me.btconsult.Text = "Consultation"
        Me.SSPanel1.Controls.Add(Me.btconsult)
        '
        'btordo
        '
        Me.btordo.Location = New System.Drawing.Point(20, 128)
        Me.btordo.Name = "btordo"
        Me.btordo.Size = New System.Drawing.Size(300, 26)
        Me.btordo.TabIndex = 4
        Me.btordo.Text = "Ordonnance"
        Me.SSPanel1.Controls.Add(Me.btordo)
        '
        'btbio
        '
        Me.btbio.Location = New System.Drawing.Point(20, 158)
        Me.btbio.Name = "btbio"
        Me.btbio.Size = New System.Drawing.Size(300, 26)
        Me.btbio.TabIndex = 5
        Me.btbio.Text = "Biologie"
        Me.SSPanel1.Controls.Add(Me.btbio)
        '
        'btcompta
        '
        Me.btcompta.Location = New System.Drawing.Point(20, 188)
        Me.btcompta.Name = "btcompta"
        Me.btcompta.Size = New System.Drawing.Size(300, 26)
        Me.btcompta.TabIndex = 6
        Me.btcompta.Text = "Comptabilité"
        Me.SSPanel1.Controls.Add(Me.btcompta)
        '
        'btbcb
        '
        Me.btbcb.Location = New System.Drawing.Point(20, 218)
        Me.btbcb.Name = "btbcb"
        Me.btbcb.Size = New System.Drawing.Size(300, 26)
        Me.btbcb.TabIndex = 7
        Me.btbcb.Text = "Lien Banque Claude Bernard"
        Me.SSPanel1.Controls.Add(Me.btbcb)
        '
        'btvidal
        '
        Me.btvidal.Location = New System.Drawing.Point(20, 248)
        Me.btvidal.Name = "btvidal"
        Me.btvidal.Size = New System.Drawing.Size(300, 26)
        Me.btvidal.TabIndex = 8
        Me.btvidal.Text = "Lien Vidal"
        Me.SSPanel1.Controls.Add(Me.btvidal)
        '
        'btag2035
        '
        Me.btag2035.Location = New System.Drawing.Point(20, 278)
        Me.btag2035.Name = "btag2035"
        Me.btag2035.Size = New System.Drawing.Size(300, 26)
        Me.btag2035.TabIndex = 9
        Me.btag2035.Text = "Lien Ag2035"
        Me.SSPanel1.Controls.Add(Me.btag2035)
        '
        'btsauvegarde
        '
        Me.btsauvegarde.Location = New System.Drawing.Point(20, 308)
        Me.btsauvegarde.Name = "btsauvegarde"
        Me.btsauvegarde.Size = New System.Drawing.Size(300, 26)
        Me.btsauvegarde.TabIndex = 10
        Me.btsauvegarde.Text = "Sauvegarde"
        Me.SSPanel1.Controls.Add(Me.btsauvegarde)
        '
        'btteleservices
        '
        Me.btteleservices.Location = New System.Drawing.Point(20, 338)
        Me.btteleservices.Name = "btteleservices"
        Me.btteleservices.Size = New System.Drawing.Size(300, 26)
        Me.btteleservices.TabIndex = 11
        Me.btteleservices.Text = "Téléservices (DMP, MSSanté, INSi, mail)"
        Me.SSPanel1.Controls.Add(Me.btteleservices)
        '
        'bttypesdmp
        '
        Me.bttypesdmp.Location = New System.Drawing.Point(20, 368)
        Me.bttypesdmp.Name = "bttypesdmp"
        Me.bttypesdmp.Size = New System.Drawing.Size(300, 26)
        Me.bttypesdmp.TabIndex = 12
        Me.bttypesdmp.Text = "Types de documents DMP"
        Me.SSPanel1.Controls.Add(Me.bttypesdmp)
        '
        'btusers
        '
        Me.btusers.Location = New System.Drawing.Point(20, 398)
        Me.btusers.Name = "btusers"
        Me.btusers.Size = New System.Drawing.Size(300, 26)
        Me.btusers.TabIndex = 13
        Me.btusers.Text = "Utilisateurs"
        Me.SSPanel1.Controls.Add(Me.btusers)
        '
        'SSPanel1
        '
        Me.SSPanel1.Location = New System.Drawing.Point(0, 52)
        Me.SSPanel1.Name = "SSPanel1"
        Me.SSPanel1.Size = New System.Drawing.Size(340, 434)
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(120, 494)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(100, 28)
        Me.cmdOK.TabIndex = 14
        Me.cmdOK.Text = "Fermer"
        '
        'Formparam
        '
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(340, 532)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SSPanel1)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Formparam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Paramètres"
        Me.SSPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
