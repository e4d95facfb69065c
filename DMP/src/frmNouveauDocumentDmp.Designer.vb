<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNouveauDocumentDmp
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
        Me.lblTitre = New System.Windows.Forms.Label()
        Me.tbTitre = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cbTypeDoc = New System.Windows.Forms.ComboBox()
        Me.lblCommentaire = New System.Windows.Forms.Label()
        Me.tbCommentaire = New System.Windows.Forms.TextBox()
        Me.lblFichier = New System.Windows.Forms.Label()
        Me.tbFichier = New System.Windows.Forms.TextBox()
        Me.btParcourir = New System.Windows.Forms.Button()
        Me.cbVisiblePatient = New System.Windows.Forms.CheckBox()
        Me.cbVisiblePS = New System.Windows.Forms.CheckBox()
        Me.cbCacherRepresentants = New System.Windows.Forms.CheckBox()
        Me.cbConnexionSecrete = New System.Windows.Forms.CheckBox()
        Me.lblBrisDeGlace = New System.Windows.Forms.Label()
        Me.btEnvoyer = New System.Windows.Forms.Button()
        Me.btAnnuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTitre
        '
        Me.lblTitre.AutoSize = True
        Me.lblTitre.Location = New System.Drawing.Point(12, 15)
        Me.lblTitre.Name = "lblTitre"
        Me.lblTitre.Text = "Titre :"
        '
        'tbTitre
        '
        Me.tbTitre.Location = New System.Drawing.Point(110, 12)
        Me.tbTitre.Name = "tbTitre"
        Me.tbTitre.Size = New System.Drawing.Size(380, 20)
        Me.tbTitre.TabIndex = 0
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(12, 44)
        Me.lblType.Name = "lblType"
        Me.lblType.Text = "Type de document :"
        '
        'cbTypeDoc
        '
        Me.cbTypeDoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTypeDoc.Location = New System.Drawing.Point(110, 41)
        Me.cbTypeDoc.Name = "cbTypeDoc"
        Me.cbTypeDoc.Size = New System.Drawing.Size(380, 21)
        Me.cbTypeDoc.TabIndex = 1
        '
        'lblCommentaire
        '
        Me.lblCommentaire.AutoSize = True
        Me.lblCommentaire.Location = New System.Drawing.Point(12, 73)
        Me.lblCommentaire.Name = "lblCommentaire"
        Me.lblCommentaire.Text = "Commentaire :"
        '
        'tbCommentaire
        '
        Me.tbCommentaire.Location = New System.Drawing.Point(110, 70)
        Me.tbCommentaire.Multiline = True
        Me.tbCommentaire.Name = "tbCommentaire"
        Me.tbCommentaire.Size = New System.Drawing.Size(380, 50)
        Me.tbCommentaire.TabIndex = 2
        '
        'lblFichier
        '
        Me.lblFichier.AutoSize = True
        Me.lblFichier.Location = New System.Drawing.Point(12, 131)
        Me.lblFichier.Name = "lblFichier"
        Me.lblFichier.Text = "Fichier :"
        '
        'tbFichier
        '
        Me.tbFichier.Location = New System.Drawing.Point(110, 128)
        Me.tbFichier.Name = "tbFichier"
        Me.tbFichier.ReadOnly = True
        Me.tbFichier.Size = New System.Drawing.Size(300, 20)
        Me.tbFichier.TabIndex = 3
        '
        'btParcourir
        '
        Me.btParcourir.Location = New System.Drawing.Point(415, 126)
        Me.btParcourir.Name = "btParcourir"
        Me.btParcourir.Size = New System.Drawing.Size(75, 23)
        Me.btParcourir.TabIndex = 4
        Me.btParcourir.Text = "Parcourir"
        Me.btParcourir.UseVisualStyleBackColor = True
        '
        'cbVisiblePatient
        '
        Me.cbVisiblePatient.AutoSize = True
        Me.cbVisiblePatient.Checked = True
        Me.cbVisiblePatient.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVisiblePatient.Location = New System.Drawing.Point(15, 160)
        Me.cbVisiblePatient.Name = "cbVisiblePatient"
        Me.cbVisiblePatient.TabIndex = 5
        Me.cbVisiblePatient.Text = "Visible par le patient"
        '
        'cbVisiblePS
        '
        Me.cbVisiblePS.AutoSize = True
        Me.cbVisiblePS.Checked = True
        Me.cbVisiblePS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbVisiblePS.Location = New System.Drawing.Point(250, 160)
        Me.cbVisiblePS.Name = "cbVisiblePS"
        Me.cbVisiblePS.TabIndex = 6
        Me.cbVisiblePS.Text = "Visible par les professionnels de santé"
        '
        'cbCacherRepresentants
        '
        Me.cbCacherRepresentants.AutoSize = True
        Me.cbCacherRepresentants.Location = New System.Drawing.Point(15, 183)
        Me.cbCacherRepresentants.Name = "cbCacherRepresentants"
        Me.cbCacherRepresentants.TabIndex = 7
        Me.cbCacherRepresentants.Text = "Invisible des représentants légaux"
        '
        'cbConnexionSecrete
        '
        Me.cbConnexionSecrete.AutoSize = True
        Me.cbConnexionSecrete.Location = New System.Drawing.Point(250, 183)
        Me.cbConnexionSecrete.Name = "cbConnexionSecrete"
        Me.cbConnexionSecrete.TabIndex = 8
        Me.cbConnexionSecrete.Text = "Connexion secrète"
        '
        'lblBrisDeGlace
        '
        Me.lblBrisDeGlace.AutoSize = True
        Me.lblBrisDeGlace.ForeColor = System.Drawing.Color.Red
        Me.lblBrisDeGlace.Location = New System.Drawing.Point(12, 220)
        Me.lblBrisDeGlace.Name = "lblBrisDeGlace"
        Me.lblBrisDeGlace.Text = "Accès en mode bris de glace"
        Me.lblBrisDeGlace.Visible = False
        '
        'btEnvoyer
        '
        Me.btEnvoyer.Location = New System.Drawing.Point(334, 215)
        Me.btEnvoyer.Name = "btEnvoyer"
        Me.btEnvoyer.Size = New System.Drawing.Size(75, 25)
        Me.btEnvoyer.TabIndex = 9
        Me.btEnvoyer.Text = "Envoyer"
        Me.btEnvoyer.UseVisualStyleBackColor = True
        '
        'btAnnuler
        '
        Me.btAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btAnnuler.Location = New System.Drawing.Point(415, 215)
        Me.btAnnuler.Name = "btAnnuler"
        Me.btAnnuler.Size = New System.Drawing.Size(75, 25)
        Me.btAnnuler.TabIndex = 10
        Me.btAnnuler.Text = "Annuler"
        Me.btAnnuler.UseVisualStyleBackColor = True
        '
        'frmNouveauDocumentDmp
        '
        Me.AcceptButton = Me.btEnvoyer
        Me.CancelButton = Me.btAnnuler
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 252)
        Me.Controls.Add(Me.btAnnuler)
        Me.Controls.Add(Me.btEnvoyer)
        Me.Controls.Add(Me.lblBrisDeGlace)
        Me.Controls.Add(Me.cbConnexionSecrete)
        Me.Controls.Add(Me.cbCacherRepresentants)
        Me.Controls.Add(Me.cbVisiblePS)
        Me.Controls.Add(Me.cbVisiblePatient)
        Me.Controls.Add(Me.btParcourir)
        Me.Controls.Add(Me.tbFichier)
        Me.Controls.Add(Me.lblFichier)
        Me.Controls.Add(Me.tbCommentaire)
        Me.Controls.Add(Me.lblCommentaire)
        Me.Controls.Add(Me.cbTypeDoc)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.tbTitre)
        Me.Controls.Add(Me.lblTitre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNouveauDocumentDmp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DMP - Envoi d'un document"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitre As System.Windows.Forms.Label
    Friend WithEvents tbTitre As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cbTypeDoc As System.Windows.Forms.ComboBox
    Friend WithEvents lblCommentaire As System.Windows.Forms.Label
    Friend WithEvents tbCommentaire As System.Windows.Forms.TextBox
    Friend WithEvents lblFichier As System.Windows.Forms.Label
    Friend WithEvents tbFichier As System.Windows.Forms.TextBox
    Friend WithEvents btParcourir As System.Windows.Forms.Button
    Friend WithEvents cbVisiblePatient As System.Windows.Forms.CheckBox
    Friend WithEvents cbVisiblePS As System.Windows.Forms.CheckBox
    Friend WithEvents cbCacherRepresentants As System.Windows.Forms.CheckBox
    Friend WithEvents cbConnexionSecrete As System.Windows.Forms.CheckBox
    Friend WithEvents lblBrisDeGlace As System.Windows.Forms.Label
    Friend WithEvents btEnvoyer As System.Windows.Forms.Button
    Friend WithEvents btAnnuler As System.Windows.Forms.Button
End Class
