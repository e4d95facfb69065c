<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMajStatutDocument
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
        Me.lstDocuments = New System.Windows.Forms.ListBox()
        Me.lblDocuments = New System.Windows.Forms.Label()
        Me.cbStatut = New System.Windows.Forms.ComboBox()
        Me.lblStatut = New System.Windows.Forms.Label()
        Me.btValider = New System.Windows.Forms.Button()
        Me.btAnnuler = New System.Windows.Forms.Button()
        Me.lblBrisDeGlace = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblDocuments
        '
        Me.lblDocuments.AutoSize = True
        Me.lblDocuments.Location = New System.Drawing.Point(12, 9)
        Me.lblDocuments.Name = "lblDocuments"
        Me.lblDocuments.Text = "Documents :"
        '
        'lstDocuments
        '
        Me.lstDocuments.FormattingEnabled = True
        Me.lstDocuments.Location = New System.Drawing.Point(12, 27)
        Me.lstDocuments.Name = "lstDocuments"
        Me.lstDocuments.Size = New System.Drawing.Size(400, 121)
        Me.lstDocuments.TabIndex = 0
        '
        'lblStatut
        '
        Me.lblStatut.AutoSize = True
        Me.lblStatut.Location = New System.Drawing.Point(12, 160)
        Me.lblStatut.Name = "lblStatut"
        Me.lblStatut.Text = "Nouveau statut :"
        '
        'cbStatut
        '
        Me.cbStatut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbStatut.Location = New System.Drawing.Point(110, 157)
        Me.cbStatut.Name = "cbStatut"
        Me.cbStatut.Size = New System.Drawing.Size(302, 21)
        Me.cbStatut.TabIndex = 1
        '
        'lblBrisDeGlace
        '
        Me.lblBrisDeGlace.AutoSize = True
        Me.lblBrisDeGlace.ForeColor = System.Drawing.Color.Red
        Me.lblBrisDeGlace.Location = New System.Drawing.Point(12, 195)
        Me.lblBrisDeGlace.Name = "lblBrisDeGlace"
        Me.lblBrisDeGlace.Text = "Accès en mode bris de glace"
        Me.lblBrisDeGlace.Visible = False
        '
        'btValider
        '
        Me.btValider.Location = New System.Drawing.Point(256, 190)
        Me.btValider.Name = "btValider"
        Me.btValider.Size = New System.Drawing.Size(75, 25)
        Me.btValider.TabIndex = 2
        Me.btValider.Text = "Valider"
        Me.btValider.UseVisualStyleBackColor = True
        '
        'btAnnuler
        '
        Me.btAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAnnuler.Location = New System.Drawing.Point(337, 190)
        Me.btAnnuler.Name = "btAnnuler"
        Me.btAnnuler.Size = New System.Drawing.Size(75, 25)
        Me.btAnnuler.TabIndex = 3
        Me.btAnnuler.Text = "Annuler"
        Me.btAnnuler.UseVisualStyleBackColor = True
        '
        'frmMajStatutDocument
        '
        Me.AcceptButton = Me.btValider
        Me.CancelButton = Me.btAnnuler
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 227)
        Me.Controls.Add(Me.lblBrisDeGlace)
        Me.Controls.Add(Me.btAnnuler)
        Me.Controls.Add(Me.btValider)
        Me.Controls.Add(Me.cbStatut)
        Me.Controls.Add(Me.lblStatut)
        Me.Controls.Add(Me.lstDocuments)
        Me.Controls.Add(Me.lblDocuments)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMajStatutDocument"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DMP - Mise à jour du statut des documents"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstDocuments As System.Windows.Forms.ListBox
    Friend WithEvents lblDocuments As System.Windows.Forms.Label
    Friend WithEvents cbStatut As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatut As System.Windows.Forms.Label
    Friend WithEvents btValider As System.Windows.Forms.Button
    Friend WithEvents btAnnuler As System.Windows.Forms.Button
    Friend WithEvents lblBrisDeGlace As System.Windows.Forms.Label
End Class
