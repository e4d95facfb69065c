' InitializeComponent of Formcorrection: the controls that its code declares and uses, laid out here.
Partial Class Formcorrection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent sets this to a new Container; no control is added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.motif = New System.Windows.Forms.TextBox()
        Me.TLP1 = New System.Windows.Forms.TableLayoutPanel()
        Me.panelformat = New System.Windows.Forms.Panel()
        Me.text1 = New System.Windows.Forms.RichTextBox()
        Me.Text2 = New System.Windows.Forms.RichTextBox()
        Me.Text3 = New System.Windows.Forms.RichTextBox()
        Me.BTenregistrexam = New System.Windows.Forms.Button()
        Me.BTannulexam = New System.Windows.Forms.Button()
        Me.BTfermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.motif.Location = New System.Drawing.Point(6, 6)
        Me.motif.Size = New System.Drawing.Size(620, 22)
        Me.motif.Name = "motif"
        Me.TLP1.Location = New System.Drawing.Point(6, 34)
        Me.TLP1.Size = New System.Drawing.Size(620, 380)
        Me.TLP1.Name = "TLP1"
        Me.BTenregistrexam.Location = New System.Drawing.Point(632, 34)
        Me.BTenregistrexam.Size = New System.Drawing.Size(90, 26)
        Me.BTenregistrexam.Name = "BTenregistrexam"
        Me.BTenregistrexam.Text = "Enregistrer"
        Me.BTannulexam.Location = New System.Drawing.Point(6, 420)
        Me.BTannulexam.Size = New System.Drawing.Size(90, 26)
        Me.BTannulexam.Name = "BTannulexam"
        Me.BTannulexam.Text = "Annuler les modifications"
        Me.BTfermer.Location = New System.Drawing.Point(102, 420)
        Me.BTfermer.Size = New System.Drawing.Size(90, 26)
        Me.BTfermer.Name = "BTfermer"
        Me.BTfermer.Text = "Fermer"
        Me.panelformat.Name = "panelformat"
        Me.text1.Name = "text1"
        Me.Text2.Name = "Text2"
        Me.Text3.Name = "Text3"
        Me.text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelformat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TLP1.ColumnCount = 2
        Me.TLP1.RowCount = 1
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TLP1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Text2.Height = 200
        Me.motif.Dock = System.Windows.Forms.DockStyle.Top
        Me.Controls.Add(Me.BTfermer)
        Me.Controls.Add(Me.BTannulexam)
        Me.Controls.Add(Me.BTenregistrexam)
        Me.Controls.Add(Me.TLP1)
        Me.Controls.Add(Me.motif)
        Me.TLP1.Controls.Add(Me.panelformat)
        Me.TLP1.Controls.Add(Me.text1)
        Me.panelformat.Controls.Add(Me.Text3)
        Me.panelformat.Controls.Add(Me.Text2)
        Me.Name = "Formcorrection"
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Text = "Modification de l'ordonnance"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
