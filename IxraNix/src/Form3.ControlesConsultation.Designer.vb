Partial Friend Class Form3
    Inherits System.Windows.Forms.Form
#Region "Code généré par le Concepteur Windows Form "
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Combodate As System.Windows.Forms.ComboBox
    Public WithEvents _Command3D6_3 As System.Windows.Forms.Button
    Public WithEvents Commandsup As System.Windows.Forms.Button
    Public WithEvents btconscons As System.Windows.Forms.Button
    Public WithEvents btconsordo As System.Windows.Forms.Button
    Public WithEvents _Command3D6_2 As System.Windows.Forms.Button
    Public WithEvents _Command3D6_1 As System.Windows.Forms.Button
    Public WithEvents Command3D1 As System.Windows.Forms.Button
    Public WithEvents _Command3D6_0 As System.Windows.Forms.Button
    Public WithEvents commandformat As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.DateTimePicker
    Public WithEvents Comboconsultation As System.Windows.Forms.ComboBox
    Public WithEvents Combosoustexte As System.Windows.Forms.ComboBox
    Public WithEvents Comboconsultype As System.Windows.Forms.ComboBox
    Public WithEvents Labelnbs As System.Windows.Forms.Label
    Public WithEvents text2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_2 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_1 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_3 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_4 As System.Windows.Forms.Label
    Public WithEvents _SSPanel3_0 As System.Windows.Forms.Label
    Public WithEvents text0 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Comboante As System.Windows.Forms.ComboBox
    Public WithEvents Command3D6 As System.Windows.Forms.Button
    Public WithEvents Imagetab As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents PA As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents SSPanel3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents SSPanel6 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents panel_icone As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents textante As Microsoft.VisualBasic.Compatibility.VB6.RichTextBoxArray
#End Region
End Class
