Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being WithEvents, this menu and its items can be wired to handlers with Handles clauses, and
    ''' reassigning a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ContextMenuStrip_medtrait As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStrip_modifier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_supprimer As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The separator is passive and raises nothing that the form needs to handle.
    ''' </summary>
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip_couleur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip_medtrait As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Text0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Public members of a Friend class are still reachable only within this assembly, so these
    ''' text boxes are no more exposed than the Friend fields around them.
    ''' </summary>
    Public WithEvents _textinf1_5 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_1 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_2 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_3 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_4 As System.Windows.Forms.TextBox
    Public WithEvents _textinf1_0 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This group has indexes 0 to 6, one more than the first group's 0 to 5, and the fields are
    ''' not declared in numeric order, so code must not rely on declaration order.
    ''' </summary>
    Public WithEvents _textinf2_5 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_0 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_1 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_2 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_3 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_4 As System.Windows.Forms.TextBox
    Public WithEvents _textinf2_6 As System.Windows.Forms.TextBox
    Public WithEvents line11 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' The Handles clause needs _Label9_18 to be a WithEvents field visible to this class, so
    ''' renaming that field means updating this clause too; the body takes no action on a press.
    ''' </summary>
    Private Sub _Label9_18_MouseDown(sender As Object, e As MouseEventArgs) Handles _Label9_18.MouseDown

    End Sub

    ''' <summary>
    ''' A ColumnHeader only shows up once it is added to a ListView's Columns collection.
    ''' </summary>
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Public WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' These layout panels are independent fields here, so any nesting between them is set where
    ''' the controls are added, not by their names.
    ''' </summary>
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_2_0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Line2 As System.Windows.Forms.Panel
    Friend WithEvents TLP0_2_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_2_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP0_2_3_Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TLP0_2_3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel_phone As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_TLD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_TLD_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_TLD_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_Ante As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_Ante_1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The labels and text boxes share the indexes 0 to 3, which keeps each label matched to its
    ''' box by number.
    ''' </summary>
    Public WithEvents _Label_free_3 As System.Windows.Forms.Label
    Public WithEvents _Label_free_2 As System.Windows.Forms.Label
    Public WithEvents _Label_free_1 As System.Windows.Forms.Label
    Public WithEvents _Label_free_0 As System.Windows.Forms.Label
    Public WithEvents _Text_free_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text_free_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text_free_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text_free_3 As System.Windows.Forms.TextBox
End Class
