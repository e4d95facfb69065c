Partial Class Form7cou
    Inherits System.Windows.Forms.Form

    Public WithEvents Combotextcourrier As System.Windows.Forms.ComboBox
    Public WithEvents Comboinfos As System.Windows.Forms.ComboBox
    Public WithEvents Grid2 As System.Windows.Forms.ListView
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents _BTdestinataire_2 As System.Windows.Forms.Button
    Public WithEvents _BTdestinataire_3 As System.Windows.Forms.Button
    Public WithEvents _BTdestinataire_4 As System.Windows.Forms.Button
    Public WithEvents _BTdestinataire_1 As System.Windows.Forms.Button
    Public WithEvents _BTdestinataire_0 As System.Windows.Forms.Button
    Public WithEvents _SSPanel1_11 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_10 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_9 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_8 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_7 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_6 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_5 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_4 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_3 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_2 As System.Windows.Forms.Label
    Public WithEvents _SSPanel1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents text0 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents prenom As System.Windows.Forms.Label
    Public WithEvents nom As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents BTdestinataire As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
End Class
