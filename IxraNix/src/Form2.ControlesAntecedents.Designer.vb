Partial Class Form2
    Inherits System.Windows.Forms.Form
#Region "Code généré par le Concepteur Windows Form "
    Public WithEvents feminin As System.Windows.Forms.RadioButton
    Public WithEvents masculin As System.Windows.Forms.RadioButton
    Public WithEvents nom As System.Windows.Forms.TextBox
    Public WithEvents CP As System.Windows.Forms.TextBox
    Public WithEvents tel As System.Windows.Forms.TextBox
    Public WithEvents secu As System.Windows.Forms.TextBox
    Public WithEvents Prenom As System.Windows.Forms.TextBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents _Command3D6_3 As System.Windows.Forms.Button
    Public WithEvents _Command3D6_2 As System.Windows.Forms.Button
    Public WithEvents _Command3D6_1 As System.Windows.Forms.Button
    Public WithEvents _Command3D6_0 As System.Windows.Forms.Button
    Public WithEvents antetrans As System.Windows.Forms.RichTextBox
    Public WithEvents Combotrans As System.Windows.Forms.ComboBox
    Public WithEvents anteobste As System.Windows.Forms.RichTextBox
    Public WithEvents Comboobste As System.Windows.Forms.ComboBox
    Public WithEvents antecedent As System.Windows.Forms.RichTextBox
    Public WithEvents Comboantecedent As System.Windows.Forms.ComboBox
    Public WithEvents antechi As System.Windows.Forms.RichTextBox
    Public WithEvents Comboantechi As System.Windows.Forms.ComboBox
    Public WithEvents antefa As System.Windows.Forms.RichTextBox
    Public WithEvents Comboantefa As System.Windows.Forms.ComboBox
    Public WithEvents allergies As System.Windows.Forms.RichTextBox
    Public WithEvents Comboallergies As System.Windows.Forms.ComboBox
    Public WithEvents ante5 As System.Windows.Forms.RichTextBox
#End Region
End Class
