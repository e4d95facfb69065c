Partial Class MDIForm1
    Inherits System.Windows.Forms.Form

    Public WithEvents _sppantecedent_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _sppantecedent_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _sppformat_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents popuoformat As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents PictureLinkDDE As System.Windows.Forms.PictureBox
End Class
