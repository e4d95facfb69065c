<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmparam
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
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.btNiveauSup = New System.Windows.Forms.Button()
        Me.btNiveauInf = New System.Windows.Forms.Button()
        Me.btFermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(12, 12)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(300, 264)
        Me.List1.TabIndex = 0
        '
        'btNiveauSup
        '
        Me.btNiveauSup.Location = New System.Drawing.Point(12, 285)
        Me.btNiveauSup.Name = "btNiveauSup"
        Me.btNiveauSup.Size = New System.Drawing.Size(95, 25)
        Me.btNiveauSup.TabIndex = 1
        Me.btNiveauSup.Text = "Niveau supérieur"
        Me.btNiveauSup.UseVisualStyleBackColor = True
        '
        'btNiveauInf
        '
        Me.btNiveauInf.Location = New System.Drawing.Point(113, 285)
        Me.btNiveauInf.Name = "btNiveauInf"
        Me.btNiveauInf.Size = New System.Drawing.Size(95, 25)
        Me.btNiveauInf.TabIndex = 2
        Me.btNiveauInf.Text = "Niveau inférieur"
        Me.btNiveauInf.UseVisualStyleBackColor = True
        '
        'btFermer
        '
        Me.btFermer.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btFermer.Location = New System.Drawing.Point(237, 285)
        Me.btFermer.Name = "btFermer"
        Me.btFermer.Size = New System.Drawing.Size(75, 25)
        Me.btFermer.TabIndex = 3
        Me.btFermer.Text = "Fermer"
        Me.btFermer.UseVisualStyleBackColor = True
        '
        'frmparam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 322)
        Me.Controls.Add(Me.btFermer)
        Me.Controls.Add(Me.btNiveauInf)
        Me.Controls.Add(Me.btNiveauSup)
        Me.Controls.Add(Me.List1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmparam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Paramètres"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents btNiveauSup As System.Windows.Forms.Button
    Friend WithEvents btNiveauInf As System.Windows.Forms.Button
    Friend WithEvents btFermer As System.Windows.Forms.Button
End Class
