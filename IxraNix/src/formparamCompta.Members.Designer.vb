Partial Class formparamCompta

    ' Members that the designer code creates and uses.
    Friend WithEvents CheckBoxBoutons As System.Windows.Forms.CheckBox
    Friend WithEvents Checkpaysage As System.Windows.Forms.CheckBox
    Friend WithEvents ComboMode As System.Windows.Forms.ComboBox
    Friend WithEvents ComboZoom As System.Windows.Forms.ComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LabelMode As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private components As System.ComponentModel.IContainer
End Class
