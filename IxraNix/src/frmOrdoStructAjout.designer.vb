Partial Friend Class frmOrdoStructAjout
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Shared chargerEPrescriptionFrmMethode As chargerEPrescriptionFrmMethodeType = Nothing
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		frmQrCode = Nothing
		listeEPrescriptionId = New List(Of String)
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        lvwColumnSorter = New ListViewColumnSorter()
        gridHIS.ListViewItemSorter = lvwColumnSorter
    End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents mnuTEC_stop As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.ContextMenuStrip
	Public WithEvents TimerHIS As System.Windows.Forms.Timer
	Public WithEvents btnAnnuler As System.Windows.Forms.Button
	Public WithEvents tbDuree As System.Windows.Forms.TextBox
	Public WithEvents cbDuree_En As System.Windows.Forms.ComboBox
	Public WithEvents cbTLC As System.Windows.Forms.CheckBox
	Public WithEvents dtpDateFin As System.Windows.Forms.DateTimePicker
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents btnAjouterManuel As System.Windows.Forms.Button
	Public WithEvents btnAjouterManuelFermer As System.Windows.Forms.Button
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents MSFlexGrid1 As System.Windows.Forms.DataGridView
	Public WithEvents gridTEC As System.Windows.Forms.ListView
	Public WithEvents btnstopTEC As System.Windows.Forms.Button
	Public WithEvents btnRenouvTEC As System.Windows.Forms.Button
	Public WithEvents btnInfosTEC As System.Windows.Forms.Button
	Public WithEvents _obTEC_0 As System.Windows.Forms.RadioButton
	Public WithEvents _obTEC_1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents gridHIS As System.Windows.Forms.ListView
	Public WithEvents cbSelPatho As System.Windows.Forms.ComboBox
	Public WithEvents cbSelEtat As System.Windows.Forms.ComboBox
	Public WithEvents cbSelTLC As System.Windows.Forms.CheckBox
	Public WithEvents cbSelALD As System.Windows.Forms.CheckBox
	Public WithEvents tbSelMot As System.Windows.Forms.TextBox
	Public WithEvents tbSelEffet As System.Windows.Forms.TextBox
	Public WithEvents cbSelMot As System.Windows.Forms.ComboBox
	Public WithEvents tbSelDateFin As System.Windows.Forms.TextBox
	Public WithEvents tbSelDateDebut As System.Windows.Forms.TextBox
	Public WithEvents cbSelDate As System.Windows.Forms.ComboBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents EffetInd As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents btnInfosHIS As System.Windows.Forms.Button
	Public WithEvents btnRenouvHIS As System.Windows.Forms.Button
	Public WithEvents btnstopHIS As System.Windows.Forms.Button
	Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
#End Region 
End Class
