Partial Friend Class Form4ord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Array declared with upper bound 7, so it holds eight Short values, indices 0 through 7, each
    ''' starting at zero.
    ''' </summary>
    Dim antearray(7) As Short
    Dim me_hided As Boolean = False
    ''' <summary>
    ''' Public so code outside the form can read or set it; it starts as False for every new
    ''' instance.
    ''' </summary>
    Public chargee As Boolean = False
    Dim actionSuite As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Set before InitializeComponent, so any code that reads this flag while the controls are
        ' being built already sees True.
        Declaration.enresize = True
        InitializeComponent()
        ' Makes the form a child window of the MDIForm1 default instance; My.Forms creates that
        ' instance on first access if it does not exist yet.
        MdiParent = My.Forms.MDIForm1
        ' Shows the MDI parent so the child can appear inside a visible container.
        My.Forms.MDIForm1.Show()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only for an explicit Dispose call, so managed components are released
        ' only then and never from a finalizer.
        If Disposing Then
            ' components stays Nothing when the designer added no non-visual components, so it is
            ' checked first.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Always runs, whatever Disposing is, so the base form can release its own resources.
        MyBase.Dispose(Disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets methods handle events from these controls through Handles clauses.
    ''' </summary>
    Public WithEvents AnteStruct1 As AnteStruct
    ''' <summary>
    ''' The numbered combo and text fields pair by suffix: text boxes run from 0 to 6, combo boxes
    ''' from 1 to 6.
    ''' </summary>
    Public WithEvents _Comboante_6 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_6 As System.Windows.Forms.TextBox
    Public WithEvents _textante_0 As System.Windows.Forms.TextBox
    Public WithEvents _Comboante_1 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_1 As System.Windows.Forms.TextBox
    Public WithEvents _Comboante_2 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_2 As System.Windows.Forms.TextBox
    Public WithEvents _Comboante_3 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_3 As System.Windows.Forms.TextBox
    Public WithEvents _Comboante_4 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_4 As System.Windows.Forms.TextBox
    Public WithEvents _Comboante_5 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_5 As System.Windows.Forms.TextBox
    Public WithEvents oldordonnance As System.Windows.Forms.RichTextBox
    Public WithEvents SSPanel4 As System.Windows.Forms.Label
    Public WithEvents Combodateordo As System.Windows.Forms.ComboBox
    Public WithEvents Command3d3 As System.Windows.Forms.Button
    Public WithEvents PictureRisize As System.Windows.Forms.PictureBox
    Public WithEvents BTfermer As System.Windows.Forms.Button
    Public WithEvents Bt_suite As System.Windows.Forms.Button
    Public WithEvents BTenregistrer As System.Windows.Forms.Button
    Public WithEvents Btannuler As System.Windows.Forms.Button
    Public WithEvents Checkbz As System.Windows.Forms.CheckBox
    Public WithEvents Btcdvidal As System.Windows.Forms.Button
    Public WithEvents SSRibbonALD As System.Windows.Forms.CheckBox
    Public WithEvents BTtalc As System.Windows.Forms.Button
    Public WithEvents Crmo As System.Windows.Forms.CheckBox
    Public WithEvents Commandrmo As System.Windows.Forms.Button
    Public WithEvents btinter As System.Windows.Forms.Button
    Public WithEvents ordonnance As System.Windows.Forms.RichTextBox
    Public WithEvents BTimprimer As System.Windows.Forms.Button
    Public WithEvents Btdirectprint As System.Windows.Forms.Button
    Public WithEvents Os As OrdoStruct
    Public WithEvents Command3d4 As System.Windows.Forms.Button
    Public WithEvents command3d2 As System.Windows.Forms.Button
    Public WithEvents command3d20 As System.Windows.Forms.Button
    Public WithEvents SSCommand3 As System.Windows.Forms.Button
    Public WithEvents BTordo As System.Windows.Forms.Button
    Public WithEvents BTexam As System.Windows.Forms.Button
    Public WithEvents btposoassis As System.Windows.Forms.Button
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents _Command3D6_3 As System.Windows.Forms.Button
    Public WithEvents Commandsup As System.Windows.Forms.Button
    Public WithEvents _Command3D6_0 As System.Windows.Forms.Button
End Class
