' InitializeComponent of frmBCBPoidsTaille: the controls that its code declares and uses, laid out here.
Partial Class frmBCBPoidsTaille
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a 360 by 150 window with a blank top label, weight and height text boxes, and OK and
    ''' cancel buttons.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbPoids = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbTaille = New System.Windows.Forms.TextBox()
        Me.BTok = New System.Windows.Forms.Button()
        Me.BTannuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label3.Location = New System.Drawing.Point(6, 6)
        Me.Label3.Size = New System.Drawing.Size(340, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = ""
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Poids (kg)"
        Me.tbPoids.Location = New System.Drawing.Point(72, 32)
        Me.tbPoids.Size = New System.Drawing.Size(60, 22)
        Me.tbPoids.Name = "tbPoids"
        Me.Label2.Location = New System.Drawing.Point(138, 32)
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Taille (cm)"
        Me.tbTaille.Location = New System.Drawing.Point(204, 32)
        Me.tbTaille.Size = New System.Drawing.Size(60, 22)
        Me.tbTaille.Name = "tbTaille"
        Me.BTok.Location = New System.Drawing.Point(6, 60)
        Me.BTok.Size = New System.Drawing.Size(90, 26)
        Me.BTok.Name = "BTok"
        Me.BTok.Text = "OK"
        Me.BTannuler.Location = New System.Drawing.Point(102, 60)
        Me.BTannuler.Size = New System.Drawing.Size(90, 26)
        Me.BTannuler.Name = "BTannuler"
        Me.BTannuler.Text = "Annuler"
        Me.Controls.Add(Me.BTannuler)
        Me.Controls.Add(Me.BTok)
        Me.Controls.Add(Me.tbTaille)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbPoids)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "frmBCBPoidsTaille"
        Me.ClientSize = New System.Drawing.Size(360, 150)
        Me.Text = "Poids et taille du patient"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
