Partial Class OrdoStruct
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        UserControl_Initialize()
    End Sub

    'UserControl1 remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents tbOrdoType As System.Windows.Forms.TextBox
    Friend WithEvents cmbPresc As System.Windows.Forms.ComboBox
    Friend WithEvents btnEnrOT As System.Windows.Forms.Button
    Friend WithEvents imgLegende As System.Windows.Forms.PictureBox
    Friend WithEvents ImageListBoutons As System.Windows.Forms.ImageList
    Friend WithEvents TimerWarning As System.Windows.Forms.Timer
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents cbOrdoStruct As System.Windows.Forms.CheckBox
    Friend WithEvents btnModifier As System.Windows.Forms.Button
    Friend WithEvents btnComment As System.Windows.Forms.Button
    Friend WithEvents btnSautLigne As System.Windows.Forms.Button
    Friend WithEvents cbAvecSuppr As System.Windows.Forms.CheckBox
    Friend WithEvents btnPathoOrdo As System.Windows.Forms.Button
    Friend WithEvents btnPathoLigne As System.Windows.Forms.Button
    Friend WithEvents btnCorbeille As System.Windows.Forms.Button
    Friend WithEvents btnManuel As System.Windows.Forms.Button
    Friend WithEvents btnVidal As System.Windows.Forms.Button
    Friend WithEvents btnBCB As System.Windows.Forms.Button
    Friend WithEvents btnSupprimer As System.Windows.Forms.Button
    Friend WithEvents btnMonter As System.Windows.Forms.Button
    Friend WithEvents btnDescendre As System.Windows.Forms.Button
    Friend WithEvents tbCalculTaille As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblPrix As System.Windows.Forms.TextBox
    Friend WithEvents lblLegende As System.Windows.Forms.Label
    Friend WithEvents imgON As System.Windows.Forms.PictureBox
    Friend WithEvents imgOFF As System.Windows.Forms.PictureBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Imagetab As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Friend WithEvents mnuItem As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
    Friend WithEvents _mnuItem_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCorbeille As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModifierLigne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfoDet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCommentLigne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSupprimerLigne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepx8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMonter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDescendre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBCB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVidal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuManuel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPathoLigne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSautLigne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTransformManuel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLigne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
