' Holds part of the partial Form3, which inherits Form: it declares the form's controls as fields,
' namely two context menu strips with their menu items and separators, several table layout
' panels, and check boxes, text boxes, labels and combo boxes. Every field is WithEvents, so
' Handles clauses anywhere in Form3 attach to whichever instance is currently assigned to the
' field. This part also adds one handler, bound to Combo1's DropDown event.
Partial Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new instance detaches Form3's Handles-bound
    ''' handlers from the old object and attaches them to the new one. Leaving a field as Nothing
    ''' means no handler fires for it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_Annuler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMI_Copier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Couper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Coller As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_Supprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMI_Format As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Windows.Forms here resolves only through an import of System. A namespace or type named
    ''' Windows declared under IxraNix would shadow it and break these declarations.
    ''' </summary>
    Friend WithEvents TSMI_Ajouter_ante As Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_Gras As Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_Souligné As Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_Italique As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As Windows.Forms.ToolStripSeparator
    Friend WithEvents F_Aligné_G As Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_Aligné_D As Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_Centré As Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As Windows.Forms.ToolStripSeparator
    Friend WithEvents F_Police As Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_Couleur As Windows.Forms.ToolStripMenuItem
    Friend WithEvents F_Surlignage As Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' TSMI_Copier2 is a separate item from TSMI_Copier because a ToolStripItem sits in only one
    ''' ToolStrip's Items collection at a time. Adding the same item to a second strip would remove
    ''' it from the first.
    ''' </summary>
    Friend WithEvents ContextMenuStrip2 As Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_Copier2 As Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Handles clause compiles only while Combo1 is a WithEvents field of Form3, so renaming or
    ''' removing that field breaks this declaration.
    ''' </summary>
    Private Sub Combo1_DropDown(sender As Object, e As EventArgs) Handles Combo1.DropDown

    End Sub
    Friend WithEvents panelformat As Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP3_1_pathologie As Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP3_1_detail As Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP3_1_consultType As Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboChoixMotif As Windows.Forms.ComboBox
    Friend WithEvents TLP2_2_1_3 As Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_info As Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' These fields are Public, not Friend, so code outside the assembly can read or replace them.
    ''' A replacement rewires Form3's Handles-bound handlers to the new control.
    ''' </summary>
    Public WithEvents SSCheck2 As Windows.Forms.CheckBox
    Public WithEvents _textinf2_4 As Windows.Forms.TextBox
    Public WithEvents SSCheck1 As Windows.Forms.CheckBox
    Public WithEvents _textinf2_6 As Windows.Forms.TextBox
    Public WithEvents _textinf2_3 As Windows.Forms.TextBox
    Public WithEvents _Label9_18 As Windows.Forms.Label
    Public WithEvents Text13 As Windows.Forms.TextBox
    Public WithEvents _textinf2_2 As Windows.Forms.TextBox
    Public WithEvents Label55 As Windows.Forms.Label
    Public WithEvents ComboHepatique As Windows.Forms.ComboBox
    Public WithEvents Label53 As Windows.Forms.Label
    Public WithEvents Label52 As Windows.Forms.Label
    Public WithEvents _textinf1_4 As Windows.Forms.TextBox
    Public WithEvents Label51 As Windows.Forms.Label
    Public WithEvents Label50 As Windows.Forms.Label
    Public WithEvents _Label9_1 As Windows.Forms.Label
    Public WithEvents _textinf1_3 As Windows.Forms.TextBox
    Public WithEvents Label49 As Windows.Forms.Label
    Public WithEvents Label26 As Windows.Forms.Label
    Public WithEvents _textinf1_2 As Windows.Forms.TextBox
    Public WithEvents Label48 As Windows.Forms.Label
    Public WithEvents Label24 As Windows.Forms.Label
    Public WithEvents Label27 As Windows.Forms.Label
End Class
