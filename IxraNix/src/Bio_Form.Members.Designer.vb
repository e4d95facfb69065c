Partial Class Bio_Form

    ' Members that the designer code creates and uses.
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
End Class
