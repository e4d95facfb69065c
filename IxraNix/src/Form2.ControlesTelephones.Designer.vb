Partial Class Form2
    Inherits System.Windows.Forms.Form

    Public WithEvents situation As System.Windows.Forms.ComboBox
    Public WithEvents _SSCommand3_0 As System.Windows.Forms.Button
    Public WithEvents _SSCommand3_1 As System.Windows.Forms.Button
    Public WithEvents _SSCommand3_2 As System.Windows.Forms.Button
    Public WithEvents Labelag As Label
    Public WithEvents recherche2 As System.Windows.Forms.TextBox
    Public WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents BTfermer As System.Windows.Forms.Button
    Public WithEvents BTok As System.Windows.Forms.Button
    Public WithEvents BTnouveau As System.Windows.Forms.Button
    Public WithEvents label7 As System.Windows.Forms.Button
    Public WithEvents _ssCommand4_0 As System.Windows.Forms.Button
    Public WithEvents Labelacoch As Label
    Public WithEvents Panel_Free As Panel
    Public WithEvents _Text_phone_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text_phone_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text_phone_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text_phone_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text_phone_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text_phone_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text_phone_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text_phone_0 As System.Windows.Forms.TextBox
    Public WithEvents SSCommand7 As System.Windows.Forms.Button
    Public WithEvents _Label_phone_7 As System.Windows.Forms.Label
    Public WithEvents _Label_phone_3 As System.Windows.Forms.Label
    Public WithEvents _Label_phone_6 As System.Windows.Forms.Label
    Public WithEvents _Label_phone_2 As System.Windows.Forms.Label
    Public WithEvents _Label_phone_5 As System.Windows.Forms.Label
    Public WithEvents _Label_phone_1 As System.Windows.Forms.Label
    Public WithEvents _Label_phone_4 As System.Windows.Forms.Label
    Public WithEvents _Label_phone_0 As System.Windows.Forms.Label
    Public WithEvents Panel_phone As Panel
    Public WithEvents adresse As System.Windows.Forms.TextBox
    Public WithEvents nomjf As System.Windows.Forms.TextBox
    Public WithEvents divers As System.Windows.Forms.TextBox
    Public WithEvents panel_new_icon As PictureBox
    Public WithEvents Timer_load_ico As Timer
    Public WithEvents panel_new_liste As Panel
    Public WithEvents Command3D2 As Button
    Public WithEvents BTsupprimer As System.Windows.Forms.Button
    Public WithEvents BTannuler As System.Windows.Forms.Button
    Public WithEvents BTenregistrer2 As System.Windows.Forms.Button
End Class
