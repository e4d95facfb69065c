' Declares controls of Form2 as fields and provides a routine that moves the caret to the end of
' the text in ten text-bearing controls. The WithEvents fields can be targeted by Handles clauses,
' and the routine reads and writes only the Text and SelectionStart of controls declared outside
' this file.
Partial Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public WithEvents fields can be reached from other classes, and event handlers can attach to
    ''' them through Handles clauses.
    ''' </summary>
    Public WithEvents Label64 As System.Windows.Forms.Label
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents TextBox_OID As System.Windows.Forms.TextBox
    Public WithEvents Label67 As System.Windows.Forms.Label
    Public WithEvents TextBox_prenoms As System.Windows.Forms.TextBox
    Public WithEvents TextBox_INS As System.Windows.Forms.TextBox
    Public WithEvents Label66 As System.Windows.Forms.Label
    Public WithEvents TextBox_prenom_utilise As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend limits access to code in the same assembly, unlike the Public fields around it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Public WithEvents SSCommand5 As System.Windows.Forms.Button
    Public WithEvents recherche_dnaiss As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Public WithEvents Button_Nom As System.Windows.Forms.Button
    Public WithEvents indetermine As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox_DMP As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_VSMIn As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_VSMOut As System.Windows.Forms.PictureBox
    Friend WithEvents New_doc_DMP As Label
    Friend WithEvents PictureBox_Hourglass_DMP As PictureBox
    Friend WithEvents lvDispositifsMedicaux As DataGridView
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TLPInfosSup As TableLayoutPanel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents dgvStatutFonctionel As DataGridView
    Friend WithEvents dgvDirectivesAnticipees As DataGridView
    Friend WithEvents rtbPlanDeSoins As RichTextBox
    ''' <summary>
    ''' Three groups of four columns follow, each made of a date, label and value text column plus
    ''' an image column, told apart by the suffix none, 1 or 2.
    ''' </summary>
    Friend WithEvents ColDate As DataGridViewTextBoxColumn
    Friend WithEvents ColLibelle As DataGridViewTextBoxColumn
    Friend WithEvents ColValeur As DataGridViewTextBoxColumn
    Friend WithEvents ColCommentaire As DataGridViewImageColumn
    Friend WithEvents ColDate1 As DataGridViewTextBoxColumn
    Friend WithEvents ColLibelle1 As DataGridViewTextBoxColumn
    Friend WithEvents ColValeur1 As DataGridViewTextBoxColumn
    Friend WithEvents ColCommentaire1 As DataGridViewImageColumn
    Friend WithEvents ColDate2 As DataGridViewTextBoxColumn
    Friend WithEvents ColLibelle2 As DataGridViewTextBoxColumn
    Friend WithEvents ColValeur2 As DataGridViewTextBoxColumn
    Friend WithEvents ColCommentaire2 As DataGridViewImageColumn
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox

    ''' <summary>
    ''' Sets each control's SelectionStart to its text length, which puts the caret after the last
    ''' character. For example, "Paris" gives 5, and empty text gives 0. No step reads another
    ''' control, so the order of the assignments does not matter.
    ''' </summary>
    Public Sub sans_selection_combo()
        _combo_free_0.SelectionStart = _combo_free_0.Text.Length
        _combo_free_1.SelectionStart = _combo_free_1.Text.Length
        _combo_free_2.SelectionStart = _combo_free_2.Text.Length
        _combo_free_3.SelectionStart = _combo_free_3.Text.Length
        ' The same caret placement is applied to the remaining six named controls, each using its
        ' own text length.
        ville.SelectionStart = ville.Text.Length
        Combopro.SelectionStart = Combopro.Text.Length
        Combo4.SelectionStart = Combo4.Text.Length
        Combogps.SelectionStart = Combogps.Text.Length
        ComboHepatique.SelectionStart = ComboHepatique.Text.Length
        ComboAville.SelectionStart = ComboAville.Text.Length
    End Sub
End Class
