Partial Friend Class formparamCompta
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _Option4_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option4_0 As System.Windows.Forms.RadioButton
    Public WithEvents Checkfisim32 As System.Windows.Forms.CheckBox
    Public WithEvents filecompta As System.Windows.Forms.TextBox
    Public WithEvents btparcourir1 As System.Windows.Forms.Button
    Public WithEvents titrecompta As System.Windows.Forms.TextBox
    Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _Label2_0 As System.Windows.Forms.Label
    Public WithEvents panelpathcompta As System.Windows.Forms.Panel
    Public WithEvents Combotype As System.Windows.Forms.ComboBox
    Public WithEvents BT_reinit As System.Windows.Forms.Button
    Public WithEvents numccam As System.Windows.Forms.TextBox
    Public WithEvents btparcourirccam As System.Windows.Forms.Button
    Public WithEvents fileccam As System.Windows.Forms.TextBox
    Public WithEvents Checkccam As System.Windows.Forms.CheckBox
    Public WithEvents Labeltype As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents panelccam As System.Windows.Forms.Panel
    Public WithEvents fraSample4 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_3 As System.Windows.Forms.Panel
    Public WithEvents fraSample3 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_2 As System.Windows.Forms.Panel
    Public WithEvents fraSample2 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_1 As System.Windows.Forms.Panel
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents btOK As System.Windows.Forms.Button
    Public WithEvents _SSTab3_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Check_gere_DE As System.Windows.Forms.CheckBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents btpar As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents _Label12_9 As System.Windows.Forms.Label
    Public WithEvents _SSTab3_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtTeuro As System.Windows.Forms.TextBox
    Public WithEvents Checkeuro As System.Windows.Forms.CheckBox
    Public WithEvents Textsml As System.Windows.Forms.TextBox
    Public WithEvents Textsm As System.Windows.Forms.TextBox
    Public WithEvents Check_actes_euro As System.Windows.Forms.CheckBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Check_eurodef As System.Windows.Forms.CheckBox
    Public WithEvents Checkfranc As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab3_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Text18 As System.Windows.Forms.TextBox
    Public WithEvents BTmodifbm As System.Windows.Forms.Button
    Public WithEvents BTannulebm As System.Windows.Forms.Button
    Public WithEvents Text23 As System.Windows.Forms.TextBox
    Public WithEvents BTenregistrebm As System.Windows.Forms.Button
    Public WithEvents BTsupprimbm As System.Windows.Forms.Button
    Public WithEvents BTnouvbm As System.Windows.Forms.Button
#End Region
End Class
