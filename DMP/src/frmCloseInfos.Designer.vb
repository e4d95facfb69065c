<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCloseInfos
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCloseInfos))
        Me.rtbRaisonFermeture = New System.Windows.Forms.RichTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFermeture = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bt_fermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rtbRaisonFermeture
        '
        Me.rtbRaisonFermeture.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.rtbRaisonFermeture.Location = New System.Drawing.Point(12, 57)
        Me.rtbRaisonFermeture.Name = "rtbRaisonFermeture"
        Me.rtbRaisonFermeture.ReadOnly = True
        Me.rtbRaisonFermeture.Size = New System.Drawing.Size(283, 71)
        Me.rtbRaisonFermeture.TabIndex = 14
        Me.rtbRaisonFermeture.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(12, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Raison Fermeture"
        '
        'lblFermeture
        '
        Me.lblFermeture.AutoSize = True
        Me.lblFermeture.Location = New System.Drawing.Point(98, 19)
        Me.lblFermeture.Name = "lblFermeture"
        Me.lblFermeture.Size = New System.Drawing.Size(39, 13)
        Me.lblFermeture.TabIndex = 12
        Me.lblFermeture.Text = "Label5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(12, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Date Fermeture"
        '
        'bt_fermer
        '
        Me.bt_fermer.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_fermer.ForeColor = System.Drawing.Color.Black
        Me.bt_fermer.Location = New System.Drawing.Point(210, 140)
        Me.bt_fermer.Margin = New System.Windows.Forms.Padding(0)
        Me.bt_fermer.Name = "bt_fermer"
        Me.bt_fermer.Size = New System.Drawing.Size(85, 28)
        Me.bt_fermer.TabIndex = 35
        Me.bt_fermer.Text = "&Fermer"
        Me.bt_fermer.UseVisualStyleBackColor = True
        '
        'frmCloseInfos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(304, 177)
        Me.Controls.Add(Me.bt_fermer)
        Me.Controls.Add(Me.rtbRaisonFermeture)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblFermeture)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCloseInfos"
        Me.Text = "Informations de Fermeture"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtbRaisonFermeture As System.Windows.Forms.RichTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblFermeture As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents bt_fermer As System.Windows.Forms.Button
End Class
