' InitializeComponent of FormMSG_C: the controls that its code declares and uses, laid out here.
Partial Class FormMSG_C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds designer components; InitializeComponent creates it empty.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.SSCheck1 = New System.Windows.Forms.CheckBox()
        Me.BTok = New System.Windows.Forms.Button()
        Me.BTannuler = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Size = New System.Drawing.Size(400, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = ""
        Me.Text1.Location = New System.Drawing.Point(6, 32)
        Me.Text1.Size = New System.Drawing.Size(400, 22)
        Me.Text1.Name = "Text1"
        Me.SSCheck1.Location = New System.Drawing.Point(6, 60)
        Me.SSCheck1.Size = New System.Drawing.Size(300, 22)
        Me.SSCheck1.Name = "SSCheck1"
        Me.SSCheck1.Text = ""
        Me.BTok.Location = New System.Drawing.Point(312, 60)
        Me.BTok.Size = New System.Drawing.Size(90, 26)
        Me.BTok.Name = "BTok"
        Me.BTok.Text = "OK"
        Me.BTannuler.Location = New System.Drawing.Point(6, 92)
        Me.BTannuler.Size = New System.Drawing.Size(90, 26)
        Me.BTannuler.Name = "BTannuler"
        Me.BTannuler.Text = "Annuler"
        Me.Controls.Add(Me.BTannuler)
        Me.Controls.Add(Me.BTok)
        Me.Controls.Add(Me.SSCheck1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FormMSG_C"
        Me.ClientSize = New System.Drawing.Size(420, 150)
        Me.Text = "Saisie"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
