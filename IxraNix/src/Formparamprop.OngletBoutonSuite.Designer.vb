Partial Class Formparamprop
    Inherits System.Windows.Forms.Form

    Friend WithEvents Tclose3 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu3 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu4 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu5 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu6 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu7 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu8 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu9 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect3 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect4 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect5 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect6 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect7 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect8 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect9 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext2 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext3 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext4 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext5 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext6 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext7 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext8 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext9 As System.Windows.Forms.TextBox
    Friend WithEvents SSPanel_objet As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents SSPanel1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button_Color_Barre As System.Windows.Forms.Button
    Public WithEvents Button_Image_Barre As System.Windows.Forms.Button
    Friend WithEvents ChoixImageBarre As System.Windows.Forms.RadioButton
    Friend WithEvents ChoixCouleurBarre As System.Windows.Forms.RadioButton
    Public WithEvents Check_Ante_BCB As System.Windows.Forms.CheckBox
    Public WithEvents Text_Image_Barre As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents _SSCommand1_4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents ComboBold As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_SousEcran As System.Windows.Forms.CheckBox
End Class
