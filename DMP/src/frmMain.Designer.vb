<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPatient = New System.Windows.Forms.Label()
        Me.btStatut = New System.Windows.Forms.Button()
        Me.btDocuments = New System.Windows.Forms.Button()
        Me.btEnvoyer = New System.Windows.Forms.Button()
        Me.btAccesWeb = New System.Windows.Forms.Button()
        Me.btDerniersPatients = New System.Windows.Forms.Button()
        Me.btFermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPatient
        '
        Me.lblPatient.Location = New System.Drawing.Point(12, 9)
        Me.lblPatient.Name = "lblPatient"
        Me.lblPatient.Size = New System.Drawing.Size(260, 23)
        Me.lblPatient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btStatut
        '
        Me.btStatut.Location = New System.Drawing.Point(12, 40)
        Me.btStatut.Name = "btStatut"
        Me.btStatut.Size = New System.Drawing.Size(260, 28)
        Me.btStatut.TabIndex = 0
        Me.btStatut.Text = "Statut du DMP du patient"
        Me.btStatut.UseVisualStyleBackColor = True
        '
        'btDocuments
        '
        Me.btDocuments.Location = New System.Drawing.Point(12, 74)
        Me.btDocuments.Name = "btDocuments"
        Me.btDocuments.Size = New System.Drawing.Size(260, 28)
        Me.btDocuments.TabIndex = 1
        Me.btDocuments.Text = "Documents du DMP"
        Me.btDocuments.UseVisualStyleBackColor = True
        '
        'btEnvoyer
        '
        Me.btEnvoyer.Location = New System.Drawing.Point(12, 108)
        Me.btEnvoyer.Name = "btEnvoyer"
        Me.btEnvoyer.Size = New System.Drawing.Size(260, 28)
        Me.btEnvoyer.TabIndex = 2
        Me.btEnvoyer.Text = "Envoyer un document"
        Me.btEnvoyer.UseVisualStyleBackColor = True
        '
        'btAccesWeb
        '
        Me.btAccesWeb.Location = New System.Drawing.Point(12, 142)
        Me.btAccesWeb.Name = "btAccesWeb"
        Me.btAccesWeb.Size = New System.Drawing.Size(260, 28)
        Me.btAccesWeb.TabIndex = 3
        Me.btAccesWeb.Text = "Accès web au DMP"
        Me.btAccesWeb.UseVisualStyleBackColor = True
        '
        'btDerniersPatients
        '
        Me.btDerniersPatients.Location = New System.Drawing.Point(12, 176)
        Me.btDerniersPatients.Name = "btDerniersPatients"
        Me.btDerniersPatients.Size = New System.Drawing.Size(260, 28)
        Me.btDerniersPatients.TabIndex = 4
        Me.btDerniersPatients.Text = "Derniers patients du DMP"
        Me.btDerniersPatients.UseVisualStyleBackColor = True
        '
        'btFermer
        '
        Me.btFermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btFermer.Location = New System.Drawing.Point(12, 218)
        Me.btFermer.Name = "btFermer"
        Me.btFermer.Size = New System.Drawing.Size(260, 28)
        Me.btFermer.TabIndex = 5
        Me.btFermer.Text = "Fermer"
        Me.btFermer.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.CancelButton = Me.btFermer
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 258)
        Me.Controls.Add(Me.btFermer)
        Me.Controls.Add(Me.btDerniersPatients)
        Me.Controls.Add(Me.btAccesWeb)
        Me.Controls.Add(Me.btEnvoyer)
        Me.Controls.Add(Me.btDocuments)
        Me.Controls.Add(Me.btStatut)
        Me.Controls.Add(Me.lblPatient)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DMP"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPatient As System.Windows.Forms.Label
    Friend WithEvents btStatut As System.Windows.Forms.Button
    Friend WithEvents btDocuments As System.Windows.Forms.Button
    Friend WithEvents btEnvoyer As System.Windows.Forms.Button
    Friend WithEvents btAccesWeb As System.Windows.Forms.Button
    Friend WithEvents btDerniersPatients As System.Windows.Forms.Button
    Friend WithEvents btFermer As System.Windows.Forms.Button
End Class
