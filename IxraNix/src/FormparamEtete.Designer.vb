Partial Class FormparamEtete
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents Label31 As Label
    Public WithEvents Label32 As Label
    Public WithEvents _PanelETT_14 As Button
    Public WithEvents _PanelETT_13 As Button
    Public WithEvents _PanelETT_12 As Button
    Public WithEvents _PanelETT_11 As Button
    Public WithEvents _PanelETT_10 As Button
    Public WithEvents _PanelETT_9 As Button
    Public WithEvents _PanelETT_8 As Button
    Public WithEvents _PanelETT_7 As Button
    Public WithEvents _PanelETT_6 As Button
    Public WithEvents _PanelETT_5 As Button
    Public WithEvents _PanelETT_4 As Button
    Public WithEvents _PanelETT_3 As Button
    Public WithEvents _PanelETT_2 As Button
    Public WithEvents _PanelETT_1 As Button
    Public WithEvents _PanelETT_0 As Button
    Public WithEvents SSCommand7 As Button
    Public WithEvents SSCommand8 As Button
    Public WithEvents SSCommand9 As Button
    Public WithEvents Check_impRTF As CheckBox
    Public WithEvents Command19 As Button
    Public WithEvents Combo5 As ComboBox
    Public WithEvents SSCommand5 As Button
    Public WithEvents SSCommand1 As Button
    Public WithEvents SSCommand6 As Button
    Public WithEvents SSCommand4 As Button
    Public WithEvents SSCommand3 As Button
    Public WithEvents Label40 As Label
    Public WithEvents SSPanel11 As Panel
    Public WithEvents _sstab1_TabPage0 As TabPage
    Public WithEvents Command4 As Button
    Public WithEvents _SSOption1_3 As RadioButton
    Public WithEvents _SSOption1_2 As RadioButton
    Public WithEvents _SSOption1_1 As RadioButton
    Public WithEvents _SSOption1_0 As RadioButton
    Public WithEvents _SSOption1_4 As RadioButton
    Public WithEvents Frame5 As GroupBox
    Public WithEvents CheckimpO As CheckBox
    Public WithEvents CheckimpC As CheckBox
    Public WithEvents Option7 As RadioButton
    Public WithEvents Option6 As RadioButton
    Public WithEvents _SSPanel5_0 As Panel
    Public WithEvents Option9 As RadioButton
    Public WithEvents Option8 As RadioButton
    Public WithEvents _SSPanel5_1 As Panel
    Public WithEvents Option11 As RadioButton
    Public WithEvents Option10 As RadioButton
End Class
