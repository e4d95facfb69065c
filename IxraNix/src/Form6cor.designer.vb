Partial Class Form6cor
    Inherits System.Windows.Forms.Form

    Public WithEvents ImageListType As System.Windows.Forms.ImageList
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents text0 As System.Windows.Forms.Label
    Public WithEvents text3 As System.Windows.Forms.Label
    Public WithEvents text2 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_2 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_1 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_0 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
End Class
