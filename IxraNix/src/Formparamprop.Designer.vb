Partial Class Formparamprop
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        'Ajoutez du code d'initialisation après l'appel InitializeComponent
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents G_Check3 As System.Windows.Forms.CheckBox
    Public WithEvents G_Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Combo16 As System.Windows.Forms.ComboBox
    Public WithEvents G_Check2 As System.Windows.Forms.CheckBox
    Public WithEvents G_Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Check_exit As System.Windows.Forms.CheckBox
    Public WithEvents _OptionDIP_1 As System.Windows.Forms.RadioButton
    Public WithEvents _OptionDIP_0 As System.Windows.Forms.RadioButton
    Public WithEvents TextDelai As System.Windows.Forms.TextBox
    Public WithEvents Checkdelai As System.Windows.Forms.CheckBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents FrameDelai As System.Windows.Forms.GroupBox
    Public WithEvents Checklink As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Text_ident As System.Windows.Forms.TextBox
    Public WithEvents Text_ville As System.Windows.Forms.TextBox
    Public WithEvents Text_consultant As System.Windows.Forms.TextBox
    Public WithEvents Text_nom As System.Windows.Forms.TextBox
    Public WithEvents Text_prenom As System.Windows.Forms.TextBox
    Public WithEvents bt_cps As System.Windows.Forms.Button
    Public WithEvents Text_RPPS As System.Windows.Forms.TextBox
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents SSCheck_ico As System.Windows.Forms.CheckBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents E_Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Combo8 As System.Windows.Forms.ComboBox
    Public WithEvents Combosize As System.Windows.Forms.ComboBox
    Public WithEvents E_Check1 As System.Windows.Forms.CheckBox
    Public WithEvents E_Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Check_tbsmall As System.Windows.Forms.CheckBox
    Public WithEvents Check_tbtext As System.Windows.Forms.CheckBox
    Public WithEvents Check_tbwrap As System.Windows.Forms.CheckBox
    Public WithEvents Check_present As System.Windows.Forms.CheckBox
    Public WithEvents Check_combo_nbrdrop As System.Windows.Forms.CheckBox
    Public WithEvents Combo6 As System.Windows.Forms.ComboBox
    Public WithEvents Check_Perso_Barre As System.Windows.Forms.CheckBox
    Public WithEvents Check_tbborder As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents ComboTaille As System.Windows.Forms.ComboBox
End Class
