Partial Class formparamDossier
    Inherits System.Windows.Forms.Form

    Public WithEvents Text_tel As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents Tooltip_tel As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
End Class
