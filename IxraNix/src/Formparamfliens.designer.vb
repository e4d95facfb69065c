Partial Class Formparamfliens
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'La méthode substituée Dispose est utilisée pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents Check_ordo_BCB As CheckBox
    Public WithEvents Check_Ante_BCB As CheckBox
    Public WithEvents CheckBoitage As CheckBox
    Public WithEvents CheckPrixBCB As CheckBox
    Public WithEvents Combo1 As ComboBox
    Public WithEvents BTpathBCB As Button
    Public WithEvents TextPathBCB As TextBox
    Public WithEvents CheckActiverBCB As CheckBox
    Public WithEvents _CheckAlertes_4 As CheckBox
    Public WithEvents _CheckAlertes_3 As CheckBox
    Public WithEvents _CheckAlertes_2 As CheckBox
    Public WithEvents _CheckAlertes_1 As CheckBox
    Public WithEvents _CheckAlertes_0 As CheckBox
    Public WithEvents SSPanelAlertesBCB As Panel
    Public WithEvents Label25 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Image2 As PictureBox
    Public WithEvents FrameBCB As GroupBox
    Public WithEvents cmdApply As Button
    Public WithEvents cmdCancel As Button
    Public WithEvents cmdOK As Button
    Public WithEvents Command1 As Button
    Public WithEvents ref_compteur As TextBox
    Public WithEvents ref_sufixe As TextBox
    Public WithEvents Textsuf As TextBox
    Public WithEvents Textcptrecette As TextBox
    Public WithEvents Checkddeag As CheckBox
    Public WithEvents Comboacte2035 As ComboBox
    Public WithEvents Textcptmut As TextBox
    Public WithEvents Textcptamo As TextBox
    Public WithEvents Textrecette As TextBox
    Public WithEvents btparcourir2 As Button
    Public WithEvents btparcourir1 As Button
    Public WithEvents Textchemin As TextBox
    Public WithEvents Textbanque As TextBox
    Public WithEvents CheckActiver As CheckBox
    Public WithEvents btvaleurdef As Button
    Public WithEvents btvaleurdef7 As Button
    Public WithEvents Label23 As Label
    Public WithEvents Image5 As PictureBox
    Public WithEvents SSPanel4 As Panel
    Public WithEvents Label17 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label3 As Label
    Public WithEvents frameag2035 As GroupBox
    Public WithEvents fraSample4 As GroupBox
    Public WithEvents _picOptions_3 As Panel
    Public WithEvents fraSample3 As GroupBox
End Class
