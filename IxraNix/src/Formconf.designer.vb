Partial Class Formconf
    Inherits System.Windows.Forms.Form

    Public WithEvents _R_nom_4 As System.Windows.Forms.TextBox
    Public WithEvents _R_nom_3 As System.Windows.Forms.TextBox
    Public WithEvents _R_nom_0 As System.Windows.Forms.TextBox
    Public WithEvents _R_nom_1 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents _R_nom_2 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Bt_ajoutpratasso As System.Windows.Forms.Button
    Public WithEvents Bt_exporterliste As System.Windows.Forms.Button
    Public WithEvents BTannulexam As System.Windows.Forms.Button
    Public WithEvents BTfermexam As System.Windows.Forms.Button
    Public WithEvents BTenregistrexam As System.Windows.Forms.Button
    Public WithEvents BTsupprimexam As System.Windows.Forms.Button
    Public WithEvents BTnouvelexam As System.Windows.Forms.Button
    Public WithEvents BTimprimer As System.Windows.Forms.Button
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents Label_nbs As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel0 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Aemail As System.Windows.Forms.TextBox
    Public WithEvents _SSPanel5_2 As System.Windows.Forms.Label
    Public WithEvents _SSPanel5_5 As System.Windows.Forms.Label
    Public WithEvents AtelP As System.Windows.Forms.TextBox
    Public WithEvents Anom As System.Windows.Forms.TextBox
    Public WithEvents Aadresse As System.Windows.Forms.TextBox
    Public WithEvents Acp As System.Windows.Forms.TextBox
    Public WithEvents ComboAville As System.Windows.Forms.ComboBox
    Public WithEvents Aprenom As System.Windows.Forms.TextBox
    Public WithEvents Afax As System.Windows.Forms.TextBox
    Public WithEvents Atel As System.Windows.Forms.TextBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents tbRPPS As System.Windows.Forms.TextBox

End Class
