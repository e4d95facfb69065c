<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSecuriserBase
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
    Friend WithEvents lblRecord As System.Windows.Forms.Label
    Friend WithEvents lblBase As System.Windows.Forms.Label
    Friend WithEvents pbRecord As System.Windows.Forms.ProgressBar
    Friend WithEvents pbBases As System.Windows.Forms.ProgressBar
    Friend WithEvents btLancer As System.Windows.Forms.Button

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSecuriserBase))
        Me.lblRecord = New System.Windows.Forms.Label()
        Me.lblBase = New System.Windows.Forms.Label()
        Me.pbRecord = New System.Windows.Forms.ProgressBar()
        Me.pbBases = New System.Windows.Forms.ProgressBar()
        Me.btLancer = New System.Windows.Forms.Button()
        Me.btFermer = New System.Windows.Forms.Button()
        Me.tbCryptage = New System.Windows.Forms.TextBox()
        Me.tbDecryptage = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblRecord
        '
        Me.lblRecord.AutoSize = True
        Me.lblRecord.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblRecord.Location = New System.Drawing.Point(12, 200)
        Me.lblRecord.Name = "lblRecord"
        Me.lblRecord.Size = New System.Drawing.Size(54, 13)
        Me.lblRecord.TabIndex = 34
        Me.lblRecord.Text = "Element : "
        '
        'lblBase
        '
        Me.lblBase.AutoSize = True
        Me.lblBase.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblBase.Location = New System.Drawing.Point(10, 160)
        Me.lblBase.Name = "lblBase"
        Me.lblBase.Size = New System.Drawing.Size(44, 13)
        Me.lblBase.TabIndex = 33
        Me.lblBase.Text = "Etape : "
        '
        'pbRecord
        '
        Me.pbRecord.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pbRecord.Location = New System.Drawing.Point(15, 216)
        Me.pbRecord.Name = "pbRecord"
        Me.pbRecord.Size = New System.Drawing.Size(377, 21)
        Me.pbRecord.TabIndex = 32
        '
        'pbBases
        '
        Me.pbBases.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pbBases.Location = New System.Drawing.Point(15, 176)
        Me.pbBases.Name = "pbBases"
        Me.pbBases.Size = New System.Drawing.Size(377, 21)
        Me.pbBases.TabIndex = 31
        '
        'btLancer
        '
        Me.btLancer.BackColor = System.Drawing.Color.YellowGreen
        Me.btLancer.FlatAppearance.BorderColor = System.Drawing.Color.YellowGreen
        Me.btLancer.FlatAppearance.BorderSize = 0
        Me.btLancer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btLancer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LimeGreen
        Me.btLancer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btLancer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btLancer.ForeColor = System.Drawing.Color.White
        Me.btLancer.Location = New System.Drawing.Point(13, 113)
        Me.btLancer.Name = "btLancer"
        Me.btLancer.Size = New System.Drawing.Size(377, 34)
        Me.btLancer.TabIndex = 30
        Me.btLancer.Text = "Lancer"
        Me.btLancer.UseVisualStyleBackColor = False
        '
        'btFermer
        '
        Me.btFermer.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.btFermer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(181, Byte), Integer))
        Me.btFermer.FlatAppearance.BorderSize = 0
        Me.btFermer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSkyBlue
        Me.btFermer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btFermer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btFermer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btFermer.ForeColor = System.Drawing.Color.White
        Me.btFermer.Location = New System.Drawing.Point(120, 252)
        Me.btFermer.Name = "btFermer"
        Me.btFermer.Size = New System.Drawing.Size(163, 34)
        Me.btFermer.TabIndex = 35
        Me.btFermer.Text = "Fermer"
        Me.btFermer.UseVisualStyleBackColor = False

        '
        'tbCryptage
        '
        Me.tbCryptage.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.tbCryptage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbCryptage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCryptage.Location = New System.Drawing.Point(13, 10)
        Me.tbCryptage.Multiline = True
        Me.tbCryptage.Name = "tbCryptage"
        Me.tbCryptage.ReadOnly = True
        Me.tbCryptage.Size = New System.Drawing.Size(377, 97)
        Me.tbCryptage.TabIndex = 36
        Me.tbCryptage.Text = "Vous allez lancer la procédure de Cryptage des bases de Données. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cette procédure peut être très longue " &
    "(plusieurs heures). " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pour continuer, cliquer sur ""Lancer"" Sinon ferme" &
    "z cette fenêtre"
        '
        ' tbDécryptage
        '
        Me.tbDecryptage.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.tbDecryptage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDecryptage.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDecryptage.Location = New System.Drawing.Point(12, 10)
        Me.tbDecryptage.Multiline = True
        Me.tbDecryptage.Name = "tbDecryptage"
        Me.tbDecryptage.ReadOnly = True
        Me.tbDecryptage.Size = New System.Drawing.Size(377, 97)
        Me.tbDecryptage.TabIndex = 37
        Me.tbDecryptage.Text = resources.GetString("tbDecryptage.Text")
        '
        'FormSecuriserBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(404, 298)
        Me.Controls.Add(Me.tbDecryptage)
        Me.Controls.Add(Me.tbCryptage)
        Me.Controls.Add(Me.btFermer)
        Me.Controls.Add(Me.lblRecord)
        Me.Controls.Add(Me.lblBase)
        Me.Controls.Add(Me.pbRecord)
        Me.Controls.Add(Me.pbBases)
        Me.Controls.Add(Me.btLancer)
        Me.Name = "FormSecuriserBase"
        Me.Text = "Securisation des bases de données"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btFermer As Button
    Friend WithEvents tbCryptage As TextBox
    Friend WithEvents tbDecryptage As TextBox
End Class
