<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListeDeTravail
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
        Me.components = New System.ComponentModel.Container()
        Me.listeDeTravail1 = New ListeDeTravail()
        Me.SuspendLayout()
        '
        'listeDeTravail1
        '
        Me.listeDeTravail1.AutoSize = True
        Me.listeDeTravail1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listeDeTravail1.Location = New System.Drawing.Point(0, 0)
        Me.listeDeTravail1.Name = "listeDeTravail1"
        Me.listeDeTravail1.Size = New System.Drawing.Size(1025, 631)
        Me.listeDeTravail1.TabIndex = 0
        '
        'frmListeDeTravail
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 450)
        Me.Controls.Add(Me.listeDeTravail1)
        Me.Text = "Liste de Travail Transversale"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents listeDeTravail1 As Teleservices.ListeDeTravail
End Class
