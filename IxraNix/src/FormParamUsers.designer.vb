<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormParamUsers
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btpar As System.Windows.Forms.Button
    Public WithEvents bt_ini As System.Windows.Forms.Button
    Public WithEvents Text_RPPS As System.Windows.Forms.TextBox
    Public WithEvents Text_nom As System.Windows.Forms.TextBox
    Public WithEvents Text_user As System.Windows.Forms.TextBox
    Public WithEvents bt_combo_ini As System.Windows.Forms.Button
    Public WithEvents bt_cps As System.Windows.Forms.Button
    Public WithEvents Combo_ini As System.Windows.Forms.ComboBox
    Public WithEvents Check_mod As System.Windows.Forms.CheckBox
    Public WithEvents Check_comp As System.Windows.Forms.CheckBox
    Public WithEvents _Option_mod_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_mod_0 As System.Windows.Forms.RadioButton
    Public WithEvents SSPanel2 As System.Windows.Forms.Panel
    Public WithEvents _Option_comp_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_comp_1 As System.Windows.Forms.RadioButton
    Public WithEvents SSPanel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents IxranixcDataSet1 As ixranixcDataSet
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
