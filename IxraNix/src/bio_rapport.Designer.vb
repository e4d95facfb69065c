<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class bio_rapport
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Public WithEvents Btdirectprint As System.Windows.Forms.Button
    Public WithEvents SSCommand1 As System.Windows.Forms.Button
    Public WithEvents SSCommand2 As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Btdirectprint = New System.Windows.Forms.Button()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me.SSCommand2 = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 8)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(584, 400)
        Me.RichTextBox1.TabIndex = 0
        '
        'Btdirectprint
        '
        Me.Btdirectprint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btdirectprint.Location = New System.Drawing.Point(256, 416)
        Me.Btdirectprint.Name = "Btdirectprint"
        Me.Btdirectprint.Size = New System.Drawing.Size(110, 28)
        Me.Btdirectprint.TabIndex = 1
        Me.Btdirectprint.Text = "Impression &directe"
        '
        'SSCommand1
        '
        Me.SSCommand1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSCommand1.Location = New System.Drawing.Point(372, 416)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(110, 28)
        Me.SSCommand1.TabIndex = 2
        Me.SSCommand1.Text = "&Imprimer..."
        '
        'SSCommand2
        '
        Me.SSCommand2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SSCommand2.Location = New System.Drawing.Point(488, 416)
        Me.SSCommand2.Name = "SSCommand2"
        Me.SSCommand2.Size = New System.Drawing.Size(104, 28)
        Me.SSCommand2.TabIndex = 3
        Me.SSCommand2.Text = "&Annuler"
        '
        'bio_rapport
        '
        Me.CancelButton = Me.SSCommand2
        Me.ClientSize = New System.Drawing.Size(600, 452)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Btdirectprint)
        Me.Controls.Add(Me.SSCommand1)
        Me.Controls.Add(Me.SSCommand2)
        Me.Name = "bio_rapport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rapport de biologie"
        Me.ResumeLayout(False)
    End Sub
End Class
