' Declares the control fields of a Windows Forms form: check boxes, buttons, labels, a panel, a
' table layout, a vertical scroll bar, a tooltip and families of numbered text boxes. Every field
' is WithEvents, so handlers elsewhere in the partial class can bind to their events with Handles
' clauses. No logic or initialization appears here.
Partial Class Formparamprop
    Inherits System.Windows.Forms.Form

    Friend WithEvents SSCheck8 As System.Windows.Forms.CheckBox
    Friend WithEvents SSCheck7 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The Combo fields are typed as Button, not ComboBox, so they raise Click and hold no item
    ''' list.
    ''' </summary>
    Friend WithEvents Combo1 As System.Windows.Forms.Button
    Friend WithEvents Combo_l1 As System.Windows.Forms.Button
    Friend WithEvents Combo4 As System.Windows.Forms.Button
    Friend WithEvents Combo3 As System.Windows.Forms.Button
    Friend WithEvents Combo2 As System.Windows.Forms.Button
    Friend WithEvents Combo_l2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Label15 and Label23 are Public, unlike the Friend fields, so code outside the assembly can
    ''' reach them as well.
    ''' </summary>
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents panel_arrivee As System.Windows.Forms.Button
    Friend WithEvents panel_depart As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' On a VScrollBar, the user can only reach Maximum minus LargeChange plus one, so Maximum 100
    ''' with LargeChange 10 tops out at 91.
    ''' </summary>
    Friend WithEvents UpDownDelai As System.Windows.Forms.VScrollBar
    ''' <summary>
    ''' A ToolTip is a component rather than a control, and attaches hint text to other controls
    ''' through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' No array groups these text boxes, so only the shared digit suffix ties a Tsave box to its
    ''' Tclose, Tvisu, Tdirect or Tnext counterpart.
    ''' </summary>
    Friend WithEvents Tsave0 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect2 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu2 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose2 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave2 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext1 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect1 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu1 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose1 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave1 As System.Windows.Forms.TextBox
    Friend WithEvents Tnext0 As System.Windows.Forms.TextBox
    Friend WithEvents Tdirect0 As System.Windows.Forms.TextBox
    Friend WithEvents Tvisu0 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose0 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave9 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave8 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave7 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave6 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave5 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave4 As System.Windows.Forms.TextBox
    Friend WithEvents Tsave3 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose9 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose8 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose7 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose6 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose5 As System.Windows.Forms.TextBox
    Friend WithEvents Tclose4 As System.Windows.Forms.TextBox
End Class
