Partial Friend Class FormParamUsers
    Inherits System.Windows.Forms.Form

    Public WithEvents Label16 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Frame_option As GroupBox
    Public WithEvents _SSCommand1_2 As Button
    Public WithEvents _SSCommand1_1 As Button
    Public WithEvents TreeView1 As TreeView
    Public WithEvents Text_ident As TextBox
    Public WithEvents btOK As Button
    Public WithEvents fraSample4 As GroupBox
    Public WithEvents _picOptions_3 As Panel
    Public WithEvents _picOptions_2 As Panel
    Public WithEvents _picOptions_1 As Panel
    Public WithEvents ListView1 As ListView
    Public WithEvents _SSCommand1_4 As Button
    Public WithEvents _SSCommand1_3 As Button
    Public WithEvents Text_ini As TextBox
    Public WithEvents Text_prenom As TextBox
    Public WithEvents Label17 As Label
    Public WithEvents Labelini2 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label6 As Label
    Public WithEvents Label5 As Label
    Public WithEvents Label_ident As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Labelini As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Option_comp As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents Option_mod As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents SSCommand1 As Button
    Public WithEvents picOptions As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
End Class
