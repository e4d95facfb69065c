<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class prolongationAssistanceExpiree
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(prolongationAssistanceExpiree))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbExpire = New System.Windows.Forms.TextBox()
        Me.brFermer = New System.Windows.Forms.Button()
        Me.Teleassistance = New System.Windows.Forms.Label()
        Me.btAssistance = New System.Windows.Forms.Button()
        Me.lblAppel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btAnyDesk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(49, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 0
        '
        'tbExpire
        '
        Me.tbExpire.BackColor = System.Drawing.Color.White
        Me.tbExpire.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbExpire.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbExpire.ForeColor = System.Drawing.Color.Maroon
        Me.tbExpire.Location = New System.Drawing.Point(8, 64)
        Me.tbExpire.Multiline = True
        Me.tbExpire.Name = "tbExpire"
        Me.tbExpire.ReadOnly = True
        Me.tbExpire.Size = New System.Drawing.Size(459, 115)
        Me.tbExpire.TabIndex = 1
        Me.tbExpire.Text = "Votre assistance est expirée depuis le 1er Juin 2020, veuillez contacter le servic" &
    "e commercial DALNERIA au 01 00 00 00 03 pour reprendre une assistance"
        '
        'brFermer
        '
        Me.brFermer.BackColor = System.Drawing.Color.Transparent
        Me.brFermer.Location = New System.Drawing.Point(165, 211)
        Me.brFermer.Name = "brFermer"
        Me.brFermer.Size = New System.Drawing.Size(125, 38)
        Me.brFermer.TabIndex = 2
        Me.brFermer.Text = "Fermer"
        Me.brFermer.UseVisualStyleBackColor = False
        '
        'Teleassistance
        '
        Me.Teleassistance.AutoSize = True
        Me.Teleassistance.Location = New System.Drawing.Point(311, 193)
        Me.Teleassistance.Name = "Teleassistance"
        Me.Teleassistance.Size = New System.Drawing.Size(78, 13)
        Me.Teleassistance.TabIndex = 9
        Me.Teleassistance.Text = "Téléassistance"
        '
        'btAssistance
        '
        Me.btAssistance.AccessibleDescription = "Lancer la téléassistance"
        Me.btAssistance.BackColor = System.Drawing.Color.Transparent
        Me.btAssistance.BackgroundImage = My.Resources.Resources.teamviewer
        Me.btAssistance.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btAssistance.Location = New System.Drawing.Point(330, 209)
        Me.btAssistance.Name = "btAssistance"
        Me.btAssistance.Size = New System.Drawing.Size(46, 45)
        Me.btAssistance.TabIndex = 8
        Me.btAssistance.UseVisualStyleBackColor = False
        '
        'lblAppel
        '
        Me.lblAppel.AutoSize = True
        Me.lblAppel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppel.Location = New System.Drawing.Point(150, 9)
        Me.lblAppel.Name = "lblAppel"
        Me.lblAppel.Size = New System.Drawing.Size(307, 16)
        Me.lblAppel.TabIndex = 10
        Me.lblAppel.Text = "Numéro de l'Assistance Technique : 01 00 00 00 02"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(408, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "AnyDesk"
        '
        'btAnyDesk
        '
        Me.btAnyDesk.AccessibleDescription = "Lancer la téléassistance"
        Me.btAnyDesk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btAnyDesk.Image = My.Resources.Resources.anydesk
        Me.btAnyDesk.Location = New System.Drawing.Point(411, 208)
        Me.btAnyDesk.Name = "btAnyDesk"
        Me.btAnyDesk.Size = New System.Drawing.Size(46, 45)
        Me.btAnyDesk.TabIndex = 16
        Me.btAnyDesk.UseVisualStyleBackColor = True
        '
        'prolongationAssistanceExpiree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(470, 261)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btAnyDesk)
        Me.Controls.Add(Me.lblAppel)
        Me.Controls.Add(Me.Teleassistance)
        Me.Controls.Add(Me.btAssistance)
        Me.Controls.Add(Me.brFermer)
        Me.Controls.Add(Me.tbExpire)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "prolongationAssistanceExpiree"
        Me.Text = "Assistance Technique"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents tbExpire As TextBox
    Friend WithEvents brFermer As Button
    Friend WithEvents Teleassistance As Label
    Friend WithEvents btAssistance As Button
    Friend WithEvents lblAppel As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btAnyDesk As Button
End Class
