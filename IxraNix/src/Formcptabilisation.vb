' Declares the designer-managed half of a Windows Forms dialog. It holds the dialog's controls:
' text boxes, date pickers, radio and check buttons, combo boxes, list column headers, nested
' table layout panels, a context menu with its items, an image list and a timer. It also holds a
' few plain state fields. Because the controls are declared WithEvents, any method of this partial
' class that names one of them in a Handles clause is wired when that field is assigned and
' unwired when it is reassigned or set to Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Formcptabilisation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared Public, but the enclosing class is Friend, so it is still reachable only from
    ''' within the same assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureRisize As System.Windows.Forms.PictureBox
    Friend WithEvents Text_saisiemt As System.Windows.Forms.TextBox
    Friend WithEvents Text_saisieccam As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents panel_saisieccam As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can read and update the
    ''' other controls here directly, without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Bt_suite As System.Windows.Forms.Button
    Friend WithEvents textMT As System.Windows.Forms.TextBox
    Friend WithEvents TextMTE As System.Windows.Forms.TextBox
    Friend WithEvents TextMDE As System.Windows.Forms.TextBox
    Friend WithEvents TextMPE As System.Windows.Forms.TextBox
    Friend WithEvents TextMD As System.Windows.Forms.TextBox
    Friend WithEvents _Option_f_e_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option_f_e_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Combobanque As System.Windows.Forms.ComboBox
    Friend WithEvents Combotype As System.Windows.Forms.ComboBox
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents btfermer As System.Windows.Forms.Button
    Friend WithEvents btannuler As System.Windows.Forms.Button
    Friend WithEvents btenregistrer As System.Windows.Forms.Button
    Friend WithEvents Checkhp As System.Windows.Forms.CheckBox
    Friend WithEvents Option3D3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3d4 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3D2 As System.Windows.Forms.RadioButton
    Friend WithEvents Option3d1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_ENC As System.Windows.Forms.Label
    Friend WithEvents Panel3D5 As System.Windows.Forms.Panel
    Friend WithEvents btsoins As System.Windows.Forms.Button
    Friend WithEvents Command3D2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite the Text prefix, this is a DateTimePicker, so the chosen date is in Value, while
    ''' Text gives only its formatted display string.
    ''' </summary>
    Friend WithEvents Text10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents BTconfigorga As System.Windows.Forms.Button
    Friend WithEvents TextMP As System.Windows.Forms.TextBox
    Friend WithEvents BtAg2035 As System.Windows.Forms.Button
    ''' <summary>
    ''' Also a DateTimePicker despite its name, so the same Value versus Text distinction applies.
    ''' </summary>
    Friend WithEvents text2 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Despite its name, this is a Label and not an input box, so the user cannot edit its text.
    ''' </summary>
    Friend WithEvents text0 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A VB6 compatibility control array of radio buttons: one handler serves every member, and it
    ''' recovers which button fired from the sender with GetIndex.
    ''' </summary>
    Friend WithEvents Option_f_e As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents EditBox As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' A TableLayoutPanel places each child in a row and column cell, so a control added here needs
    ''' a cell position to land where expected.
    ''' </summary>
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3_4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3_3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The TSMI_ items below are declared as separate WithEvents fields, so each item's Click can
    ''' be handled on its own with a Handles clause.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_Nouveau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Modifier_acte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Modifier_prix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Supprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Supprimer_LignesVides As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TSMI_Monter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Descendre As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Class-level Dim fields are Private. A Short starts at 0 and holds only -32768 to 32767, so
    ''' arithmetic that goes past that range throws an OverflowException.
    ''' </summary>
    Dim vchange As Short
    ''' <summary>
    ''' Starts as Nothing, so any member access before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim tb As RTFmixerModule.Table
    Dim vloadacte As Short
    Dim varfin As Short
    ''' <summary>
    ''' Starts as False until the form's own code sets it.
    ''' </summary>
    Dim me_hided As Boolean
    ''' <summary>
    ''' Starts as Nothing rather than an empty string. VB's = comparison treats Nothing and "" as
    ''' equal, but calling a String method on it before assignment throws.
    ''' </summary>
    Public l_textMD As String
    ''' <summary>
    ''' Has the same Nothing-until-assigned default as l_textMD, so the same care applies before
    ''' calling String methods on it.
    ''' </summary>
    Public l_textMDE As String
    ' True ssi le user clique sur un bouton suite dans une dlg Acte
    ' Utile pour afficher la dlg de fin quand c'est le dernier acte en cours.
    Public actionSuite As Boolean
End Class
