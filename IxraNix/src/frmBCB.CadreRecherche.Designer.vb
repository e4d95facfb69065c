Partial Friend Class frmBCB
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents RbtnCommentaire As System.Windows.Forms.Button
    Public WithEvents RtbPosoDec As System.Windows.Forms.TextBox
    Public WithEvents RbtnInfoPoso As System.Windows.Forms.Button
    Public WithEvents RbtnMono As System.Windows.Forms.Button
    Public WithEvents RbtnIPC As System.Windows.Forms.Button
    Public WithEvents RbtnDoc As System.Windows.Forms.Button
    Public WithEvents RbtnAjout As System.Windows.Forms.Button
    Public WithEvents RarboPoso As System.Windows.Forms.TreeView
    Public WithEvents RbtnFermer As System.Windows.Forms.Button
    Public WithEvents RbtnAjoutQuit As System.Windows.Forms.Button
    Public WithEvents RlblProduit As System.Windows.Forms.Label
    Public WithEvents RbtnInfo As System.Windows.Forms.Button
    Public WithEvents RbtnArbo As System.Windows.Forms.Button
    Public WithEvents Rarbo As System.Windows.Forms.TreeView
    Public WithEvents Rliste As System.Windows.Forms.DataGridView
    Public WithEvents RcmbEtendue As System.Windows.Forms.ComboBox
    Public WithEvents RtbRech As System.Windows.Forms.TextBox
    Public WithEvents RcbAvecHosp As System.Windows.Forms.CheckBox
    Public WithEvents RcbAvecSuppr As System.Windows.Forms.CheckBox
    Public WithEvents RcmbTypeRech As System.Windows.Forms.ComboBox
    Public WithEvents Rarbo2 As System.Windows.Forms.TreeView
    Public WithEvents RlblNbProd As System.Windows.Forms.Label
    Public WithEvents RlblDans As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _Frame_3 As System.Windows.Forms.GroupBox
    Public WithEvents Frame As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents RbtnSupprPosoArray As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Rcb As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
    Public WithEvents Rtb As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
