<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Formexam
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The debugger steps over this constructor because of the attribute.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on an explicit Dispose, not when the finalizer
		' calls this with Disposing False.
		If Disposing Then
			' Stays Nothing when the designer created no non-control components, so the check
			' avoids a null call.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs in both paths, so the window handle and child controls are released even when
		' components is Nothing.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Public on a member of a Friend class still does not reach outside the assembly.
    ''' </summary>
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents SSCheck1 As System.Windows.Forms.CheckBox
    Public CMDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CMDialog1Save As System.Windows.Forms.SaveFileDialog
    Public CMDialog1Font As System.Windows.Forms.FontDialog
    Public CMDialog1Color As System.Windows.Forms.ColorDialog
    Public CMDialog1Print As System.Windows.Forms.PrintDialog
#End Region
	
	
	Dim mycomboexamen As DAO.Recordset
	Dim varsauve As Boolean
	''' <summary>
	''' Declared without bounds, so the array is Nothing until a ReDim sizes it, and reading an
	''' element or its Length before that throws.
	''' </summary>
	Dim myarrayexam() As String
	''' <summary>
	''' Short holds only -32768 to 32767, and assigning a larger value throws an OverflowException.
	''' </summary>
	Dim vkeys As Short
	'declaration de l'objet richtextbox l_tld
    Dim l_tld As RichTextBox
	''' <summary>
	''' Long is 64-bit here and starts at 0 until set.
	''' </summary>
	Dim l_cip As Long
	Dim l_ident As Long
	
	
	
	''' <summary>
	''' Starts False on every new form instance.
	''' </summary>
	Dim gl_inload As Boolean
	
End Class
