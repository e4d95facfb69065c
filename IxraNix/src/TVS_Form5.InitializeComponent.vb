' InitializeComponent of TVS_Form5: the controls that its code declares and uses, laid out here.
Partial Class TVS_Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in InitializeComponent; the controls laid out there are not added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabStrip1 = New System.Windows.Forms.TabControl()
        Me._TabStrip1_TabPage0 = New System.Windows.Forms.TabPage()
        Me._TabStrip1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Bt_IAM = New System.Windows.Forms.Button()
        Me.Bt_golistemed = New System.Windows.Forms.Button()
        Me.Bt_goOrdo = New System.Windows.Forms.Button()
        Me.panel_pasIAM = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.TabStrip1.Location = New System.Drawing.Point(6, 6)
        Me.TabStrip1.Size = New System.Drawing.Size(620, 400)
        Me.TabStrip1.Name = "TabStrip1"
        Me.Bt_IAM.Location = New System.Drawing.Point(632, 6)
        Me.Bt_IAM.Size = New System.Drawing.Size(90, 26)
        Me.Bt_IAM.Name = "Bt_IAM"
        Me.Bt_IAM.Text = "Interactions"
        Me.Bt_golistemed.Location = New System.Drawing.Point(6, 412)
        Me.Bt_golistemed.Size = New System.Drawing.Size(90, 26)
        Me.Bt_golistemed.Name = "Bt_golistemed"
        Me.Bt_golistemed.Text = "Médicaments"
        Me.Bt_goOrdo.Location = New System.Drawing.Point(102, 412)
        Me.Bt_goOrdo.Size = New System.Drawing.Size(90, 26)
        Me.Bt_goOrdo.Name = "Bt_goOrdo"
        Me.Bt_goOrdo.Text = "Ordonnance"
        Me._TabStrip1_TabPage0.Name = "_TabStrip1_TabPage0"
        Me._TabStrip1_TabPage0.Text = "Médicaments"
        Me._TabStrip1_TabPage0.UseVisualStyleBackColor = True
        Me._TabStrip1_TabPage1.Name = "_TabStrip1_TabPage1"
        Me._TabStrip1_TabPage1.Text = "Ordonnance"
        Me._TabStrip1_TabPage1.UseVisualStyleBackColor = True
        Me.ListView1.Location = New System.Drawing.Point(6, 6)
        Me.ListView1.Size = New System.Drawing.Size(600, 340)
        Me.ListView1.Name = "ListView1"
        Me.panel_pasIAM.Location = New System.Drawing.Point(6, 6)
        Me.panel_pasIAM.Size = New System.Drawing.Size(600, 60)
        Me.panel_pasIAM.Name = "panel_pasIAM"
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Size = New System.Drawing.Size(500, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Pas d'interaction"
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.panel_pasIAM.Visible = False
        Me.Controls.Add(Me.Bt_goOrdo)
        Me.Controls.Add(Me.Bt_golistemed)
        Me.Controls.Add(Me.Bt_IAM)
        Me.Controls.Add(Me.TabStrip1)
        Me.TabStrip1.Controls.Add(Me._TabStrip1_TabPage1)
        Me.TabStrip1.Controls.Add(Me._TabStrip1_TabPage0)
        Me._TabStrip1_TabPage0.Controls.Add(Me.ListView1)
        Me._TabStrip1_TabPage1.Controls.Add(Me.panel_pasIAM)
        Me.panel_pasIAM.Controls.Add(Me.Label1)
        Me.Name = "TVS_Form5"
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Text = "Sélection Vidal"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
