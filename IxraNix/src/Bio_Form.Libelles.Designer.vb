Partial Class Bio_Form
    Inherits System.Windows.Forms.Form

    Public WithEvents Label11 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label3 As Label
    Public WithEvents label2 As Label
    Public WithEvents LblNbConsul As Label
    Public WithEvents Label18 As Label
    Public WithEvents LblAge As Label
    Public WithEvents LblPrenom As Label
    Public WithEvents LblNom As Label
    Public WithEvents LblDate As Label
    Public WithEvents Label1 As Label
    Public WithEvents Label4 As Label
End Class
