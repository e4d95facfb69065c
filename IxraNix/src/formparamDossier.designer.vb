Partial Friend Class formparamDossier
    Inherits System.Windows.Forms.Form
#Region "Code g้n้r้ par le Concepteur Windows Form "
    'REMARQUE : la proc้dure suivante est requise par le Concepteur Windows Form
    'Elle peut ltre modifi้e ร l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas ร l'aide de l'้diteur de code.
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
    End Sub
    'REMARQUE : la procedure suivante est requise par le Concepteur Windows Form
    'Elle peut ltre modifiee ร l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas ร l'aide de l'editeur de code.

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub


    Public WithEvents fraSample4 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_3 As System.Windows.Forms.Panel
    Public WithEvents fraSample3 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_2 As System.Windows.Forms.Panel
    Public WithEvents fraSample2 As System.Windows.Forms.GroupBox
    Public WithEvents _picOptions_1 As System.Windows.Forms.Panel
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents btOK As System.Windows.Forms.Button
    Public WithEvents _Label2_11 As System.Windows.Forms.Label
    Public WithEvents _Label2_18 As System.Windows.Forms.Label
    Public WithEvents _Label2_19 As System.Windows.Forms.Label
    Public WithEvents _Label2_23 As System.Windows.Forms.Label
    Public WithEvents _Labelder_0 As System.Windows.Forms.Label
    Public WithEvents _Labelder_1 As System.Windows.Forms.Label
    Public WithEvents SSCheckAcc As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck_cpville As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck8 As System.Windows.Forms.CheckBox
    Public WithEvents SSCheckder As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck9 As System.Windows.Forms.CheckBox
    Public WithEvents SSPaneldeces As System.Windows.Forms.Button
    Public WithEvents SSCheck1 As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck14 As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck13 As System.Windows.Forms.CheckBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Text13 As System.Windows.Forms.TextBox
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Comboder As System.Windows.Forms.ComboBox
    Public WithEvents _SSTab3_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _Text_tel_7 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text_tel_6 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text_tel_5 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text_tel_4 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_4 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_3 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_2 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_1 As System.Windows.Forms.TextBox
    Public WithEvents _Tooltip_tel_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text_tel_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text_tel_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text_tel_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text_tel_0 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents _Label2_17 As System.Windows.Forms.Label
    Public WithEvents _Label2_16 As System.Windows.Forms.Label
    Public WithEvents _Label2_13 As System.Windows.Forms.Label
    Public WithEvents _Label2_12 As System.Windows.Forms.Label
    Public WithEvents _Label2_10 As System.Windows.Forms.Label
    Public WithEvents _Label2_6 As System.Windows.Forms.Label
    Public WithEvents _Label2_9 As System.Windows.Forms.Label
    Public WithEvents _Label2_8 As System.Windows.Forms.Label
    Public WithEvents _Label2_7 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _Label2_5 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents SSPanel4 As System.Windows.Forms.Button
    Public WithEvents SSCheck7 As System.Windows.Forms.CheckBox
    Public WithEvents SSCheck3 As System.Windows.Forms.CheckBox
#End Region
End Class
