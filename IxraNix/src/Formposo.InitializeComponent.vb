' InitializeComponent of Formposo: the controls that its code declares and uses, laid out here.
Partial Class Formposo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to a new Container at the start of InitializeComponent; the controls below go into
    ''' Me.Controls, not into it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Trlist1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Tcip = New System.Windows.Forms.TextBox()
        Me.counter2 = New System.Windows.Forms.Label()
        Me.BTnouveau = New System.Windows.Forms.Button()
        Me.BTmodifier = New System.Windows.Forms.Button()
        Me.BTsupprimer = New System.Windows.Forms.Button()
        Me.BTenregistrer = New System.Windows.Forms.Button()
        Me.BTannuler = New System.Windows.Forms.Button()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Trlist1.Location = New System.Drawing.Point(6, 6)
        Me.Trlist1.Size = New System.Drawing.Size(540, 300)
        Me.Trlist1.Name = "Trlist1"
        Me.Label1.Location = New System.Drawing.Point(552, 6)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Libellé"
        Me.Text1.Location = New System.Drawing.Point(6, 312)
        Me.Text1.Size = New System.Drawing.Size(300, 22)
        Me.Text1.Name = "Text1"
        Me.Label2.Location = New System.Drawing.Point(312, 312)
        Me.Label2.Size = New System.Drawing.Size(40, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "CIP"
        Me.Tcip.Location = New System.Drawing.Point(358, 312)
        Me.Tcip.Size = New System.Drawing.Size(120, 22)
        Me.Tcip.Name = "Tcip"
        Me.counter2.Location = New System.Drawing.Point(484, 312)
        Me.counter2.Size = New System.Drawing.Size(60, 20)
        Me.counter2.Name = "counter2"
        Me.counter2.Text = "0"
        Me.BTnouveau.Location = New System.Drawing.Point(550, 312)
        Me.BTnouveau.Size = New System.Drawing.Size(90, 26)
        Me.BTnouveau.Name = "BTnouveau"
        Me.BTnouveau.Text = "Nouveau"
        Me.BTmodifier.Location = New System.Drawing.Point(646, 312)
        Me.BTmodifier.Size = New System.Drawing.Size(90, 26)
        Me.BTmodifier.Name = "BTmodifier"
        Me.BTmodifier.Text = "Modifier"
        Me.BTsupprimer.Location = New System.Drawing.Point(6, 344)
        Me.BTsupprimer.Size = New System.Drawing.Size(90, 26)
        Me.BTsupprimer.Name = "BTsupprimer"
        Me.BTsupprimer.Text = "Supprimer"
        Me.BTenregistrer.Location = New System.Drawing.Point(102, 344)
        Me.BTenregistrer.Size = New System.Drawing.Size(90, 26)
        Me.BTenregistrer.Name = "BTenregistrer"
        Me.BTenregistrer.Text = "Enregistrer"
        Me.BTannuler.Location = New System.Drawing.Point(198, 344)
        Me.BTannuler.Size = New System.Drawing.Size(90, 26)
        Me.BTannuler.Name = "BTannuler"
        Me.BTannuler.Text = "Annuler"
        Me.BTfermer.Location = New System.Drawing.Point(294, 344)
        Me.BTfermer.Size = New System.Drawing.Size(90, 26)
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.Text = "Fermer"
        Me.Controls.Add(Me.BTfermer)
        Me.Controls.Add(Me.BTannuler)
        Me.Controls.Add(Me.BTenregistrer)
        Me.Controls.Add(Me.BTsupprimer)
        Me.Controls.Add(Me.BTmodifier)
        Me.Controls.Add(Me.BTnouveau)
        Me.Controls.Add(Me.counter2)
        Me.Controls.Add(Me.Tcip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Trlist1)
        Me.Name = "Formposo"
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Text = "Liste des prescriptions"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
