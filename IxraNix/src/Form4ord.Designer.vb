Partial Class Form4ord
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
    Public WithEvents _Command3D6_1 As System.Windows.Forms.Button
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
    Public WithEvents _Command3D6_2 As System.Windows.Forms.Button
    Public WithEvents Command3D1 As System.Windows.Forms.Button
    Public WithEvents _panel_icone_0 As System.Windows.Forms.PictureBox
    Public WithEvents panel_liste As System.Windows.Forms.Panel
    Public WithEvents Comboordonnance As System.Windows.Forms.ComboBox
    Public WithEvents comboposologie As System.Windows.Forms.ComboBox
    Public WithEvents Comboexamen As System.Windows.Forms.ComboBox
    Public WithEvents Text1 As System.Windows.Forms.DateTimePicker
    Public WithEvents ordo2 As System.Windows.Forms.RichTextBox
    Public WithEvents _panel_new_icone_0 As System.Windows.Forms.PictureBox
    Public WithEvents Timer_load_ico As System.Windows.Forms.Timer
    Public WithEvents panel_new_liste As System.Windows.Forms.Panel
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
    Public WithEvents _SSPanel3_3 As System.Windows.Forms.Label
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
    Public WithEvents Label1 As System.Windows.Forms.Label
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
    Public WithEvents _SSPanel3_0 As System.Windows.Forms.Label
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
    Public WithEvents _SSPanel3_2 As System.Windows.Forms.Label
#Disable Warning BC42105 ' La fonction ne retourne pas de valeur sur tous les chemins de code
    Public WithEvents _SSPanel3_1 As System.Windows.Forms.Label
    Public WithEvents text0 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Comboante As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents Command3D6 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Imagetab As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents Label9 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents PA As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents Pante As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents SSPanel3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents SSPanel6 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents panel_icone As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents panel_new_icone As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents textante As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents textinf1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents textinf2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
