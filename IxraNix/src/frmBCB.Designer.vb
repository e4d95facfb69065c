Partial Class frmBCB
    Inherits System.Windows.Forms.Form

    Public Shared frmBCB_Instance As frmBCB = Nothing
    Public Shared puisTag As String = ""
    Public Shared avecSuivantTag As String = ""

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents VbtnIPC As System.Windows.Forms.Button
    Public WithEvents VbtnSurdosage As System.Windows.Forms.Button
    Public WithEvents VbtnAllergies As System.Windows.Forms.Button
    Public WithEvents VbtnCIgrossesse As System.Windows.Forms.Button
    Public WithEvents VbtnCIpe As System.Windows.Forms.Button
    Public WithEvents VbtnCIci As System.Windows.Forms.Button
    Public WithEvents VbtnInteractions As System.Windows.Forms.Button
    Public WithEvents OlblPrix As System.Windows.Forms.TextBox
    Public WithEvents Oliste As System.Windows.Forms.RichTextBox
    Public WithEvents ObtnFermer As System.Windows.Forms.Button
    Public WithEvents ObtnMono As System.Windows.Forms.Button
    Public WithEvents ObtnModifier As System.Windows.Forms.Button
    Public WithEvents ObtnSupprimer As System.Windows.Forms.Button
    Public WithEvents ObtnSupprimerTout As System.Windows.Forms.Button
    Public WithEvents ObtnLibre As System.Windows.Forms.Button
    Public WithEvents ObtnAjouter As System.Windows.Forms.Button
    Public WithEvents _Frame_2 As System.Windows.Forms.GroupBox
    Public WithEvents Pwarning As System.Windows.Forms.PictureBox
    Public WithEvents Owarning As System.Windows.Forms.PictureBox
    Public WithEvents TimerWarning As System.Windows.Forms.Timer
    Public WithEvents IbtnRetour As System.Windows.Forms.Button
    Public WithEvents RimgLegendePoso As System.Windows.Forms.PictureBox
    Public WithEvents RimgLegende As System.Windows.Forms.PictureBox
    Public WithEvents lblInfo As System.Windows.Forms.TextBox
    Public WithEvents RTimer As System.Windows.Forms.Timer
    Public WithEvents RImageList As System.Windows.Forms.ImageList
    Public WithEvents IWebBrowser As System.Windows.Forms.WebBrowser
    Public WithEvents Onglet As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents _Onglet_2 As System.Windows.Forms.Button
    Public WithEvents _Onglet_3 As System.Windows.Forms.Button
    Public WithEvents _Onglet_4 As System.Windows.Forms.Button
    Public WithEvents RcbTriParPrix As System.Windows.Forms.CheckBox
    Public WithEvents _Rtb_8 As System.Windows.Forms.TextBox
    Public WithEvents _RbtnSupprPoso_3 As System.Windows.Forms.Button
    Public WithEvents _RbtnSupprPoso_2 As System.Windows.Forms.Button
    Public WithEvents _RbtnSupprPoso_1 As System.Windows.Forms.Button
    Public WithEvents _RbtnSupprPoso_0 As System.Windows.Forms.Button
    Public WithEvents RcMax As System.Windows.Forms.CheckBox
    Public WithEvents _Rcb_2 As System.Windows.Forms.ComboBox
    Public WithEvents _Rcb_4 As System.Windows.Forms.ComboBox
    Public WithEvents Rc2 As System.Windows.Forms.CheckBox
    Public WithEvents Rc1 As System.Windows.Forms.CheckBox
    Public WithEvents _Rcb_5 As System.Windows.Forms.ComboBox
    Public WithEvents _Rtb_7 As System.Windows.Forms.TextBox
    Public WithEvents _Rtb_6 As System.Windows.Forms.TextBox
    Public WithEvents _Rtb_5 As System.Windows.Forms.TextBox
    Public WithEvents _Rtb_4 As System.Windows.Forms.TextBox
    Public WithEvents _Rtb_3 As System.Windows.Forms.TextBox
    Public WithEvents _Rcb_1 As System.Windows.Forms.ComboBox
    Public WithEvents _Rtb_2 As System.Windows.Forms.TextBox
    Public WithEvents _Rtb_1 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents RlblPar As System.Windows.Forms.Label
    Public WithEvents RlblTL As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
