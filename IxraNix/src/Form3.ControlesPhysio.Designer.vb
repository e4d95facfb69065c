Partial Class Form3
    Inherits System.Windows.Forms.Form

    Public WithEvents _textinf2_1 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_5 As System.Windows.Forms.TextBox
    Public WithEvents Label_Lorentz As System.Windows.Forms.Label
    Public WithEvents Label_clairance As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label_IMC As System.Windows.Forms.Label
    Public WithEvents _textinf2_0 As System.Windows.Forms.TextBox
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label_commentIMC As System.Windows.Forms.Label
    Public WithEvents _textinf1_0 As System.Windows.Forms.TextBox
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents _textinf1_1 As System.Windows.Forms.TextBox
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents _textinf1_5 As System.Windows.Forms.TextBox
    Public WithEvents SSCheckAllait As System.Windows.Forms.CheckBox
    Public WithEvents LabelNbSem As System.Windows.Forms.Label
    Public WithEvents _Label9_19 As System.Windows.Forms.Label
    Friend WithEvents TLP_labelchrono As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel_Border As System.Windows.Forms.Panel
    Friend WithEvents Combomotif As System.Windows.Forms.ComboBox
    Public WithEvents _textinf1_7 As System.Windows.Forms.TextBox
    Public WithEvents SSCheckDFG As System.Windows.Forms.CheckBox
    Public WithEvents _textinf2_7 As System.Windows.Forms.TextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Bt_DMP As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
