' Holds the control fields for a settings form with several tabs, and the handler that reacts when
' a different display theme is picked. changetheme does nothing while the form's Tag is "load".
' Otherwise it enables or disables _bttheme_0 depending on whether the selected theme is the
' standard one, which cannot be edited. It then sets True flags on btOK and _bttheme_0 for other
' form code to read.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Fisigrille

Partial Friend Class Formparamprop
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents lets methods bind to each control's events through Handles clauses, and assigning
    ''' a new control to a field moves those handlers to it.
    ''' </summary>
    Public WithEvents Check_OpenStart As System.Windows.Forms.CheckBox
    Public WithEvents TextBox_OpenStart As System.Windows.Forms.TextBox
    Public WithEvents Label_OpenStart As System.Windows.Forms.Label
    ''' <summary>
    ''' Because the class itself is Friend, the Public fields here are no more reachable from
    ''' outside the assembly than the Friend ones.
    ''' </summary>
    Friend WithEvents ChoixCouleurBarreEActif As System.Windows.Forms.RadioButton
    Public WithEvents Button_MdP As System.Windows.Forms.Button
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Bt_reinitsituation As System.Windows.Forms.Button
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Text_situation As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Text_telephone As System.Windows.Forms.TextBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Text_specialite As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Text_titre As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Text_cp As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Text_adresse As System.Windows.Forms.TextBox
    Friend WithEvents Check_remplacant As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox_remplacant As System.Windows.Forms.ComboBox
    Public WithEvents Label_AM As System.Windows.Forms.Label
    Public WithEvents Text_AM As System.Windows.Forms.TextBox
    Public WithEvents CheckBox_mess_annuler As System.Windows.Forms.CheckBox
    Friend WithEvents btInfos As System.Windows.Forms.Button
    Friend WithEvents Check_centredesante As System.Windows.Forms.CheckBox
    Public WithEvents btRechercheMed As System.Windows.Forms.Button
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Text_Categorie As System.Windows.Forms.TextBox
    Friend WithEvents _SSTab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents CheckActiverSegur As System.Windows.Forms.CheckBox
    Public WithEvents Lbl_6 As System.Windows.Forms.Label
    Public WithEvents Bt_6 As System.Windows.Forms.Button
    Public WithEvents Lbl_5 As System.Windows.Forms.Label
    Public WithEvents Bt_5 As System.Windows.Forms.Button
    Public WithEvents Lbl_4 As System.Windows.Forms.Label
    Public WithEvents Bt_4 As System.Windows.Forms.Button
    Public WithEvents Lbl_3 As System.Windows.Forms.Label
    Public WithEvents Bt_3 As System.Windows.Forms.Button
    Public WithEvents Lbl_2 As System.Windows.Forms.Label
    Public WithEvents Bt_2 As System.Windows.Forms.Button
    Public WithEvents Lbl_1 As System.Windows.Forms.Label
    Public WithEvents Bt_1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Public WithEvents Lbl_7 As System.Windows.Forms.Label
    Public WithEvents Bt_7 As System.Windows.Forms.Button
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Text_mssante As System.Windows.Forms.TextBox
    Public WithEvents cbSecuriserBase As System.Windows.Forms.CheckBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Text_IdentStructure As System.Windows.Forms.TextBox
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Text_Savoir_Faire As System.Windows.Forms.TextBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Text_Profession As System.Windows.Forms.TextBox
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Text_SecteurActivite As System.Windows.Forms.TextBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Text_NomStructure As System.Windows.Forms.TextBox
    Public WithEvents tbTempoAffichage As System.Windows.Forms.TextBox
    Public WithEvents Label38 As System.Windows.Forms.Label

#End Region

    ''' <summary>
    ''' Called when the theme choice changes; it only changes _bttheme_0's Enabled state and two Tag
    ''' values, and reads ComboTheme's selection.
    ''' </summary>
    Public Sub changetheme()

        ' A Tag of "load" returns before any button is touched, so no message or flag appears. Any
        ' other Tag value lets the rest run.
        If Me.Tag = "load" Then Exit Sub

        ' SelectedIndex is -1 when nothing is chosen; then _bttheme_0 keeps whatever Enabled state
        ' it had, but the flags below are still set.
        If ComboTheme.SelectedIndex <> -1 Then

            ' The test is on the displayed text. Choosing "Thème Standard" disables the button and
            ' shows the notice on every such call, while any other name, for example a
            ' user-created theme, enables it.
            If ComboTheme.Text = "Thème Standard" Then
                _bttheme_0.Enabled = False
                MsgBox("Vous devez 'Creer un nouveau Thème', le 'Thème Standard' ne peut pas être modifié !", MsgBoxStyle.Information)
            Else
                _bttheme_0.Enabled = True
            End If
        End If
        ' These run after the selection checks on every call that gets past the load guard, even
        ' when no theme is selected or the standard theme was chosen.
        btOK.Tag = True
        _bttheme_0.Tag = True

    End Sub

End Class
