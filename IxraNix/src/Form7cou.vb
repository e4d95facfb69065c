' Defines a Windows Forms form that opens as a child window inside the application's MDI parent.
' The constructor builds the controls, attaches the form to MDIForm1 and shows that parent.
' Dispose releases the designer's component container. The WithEvents fields hold the form's
' buttons, text boxes, combo boxes, list views and date picker, and other fields hold state flags
' and context-menu items.
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Text.Json
Imports DMPa

Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form
    Dim me_hided As Boolean = False

    ' Création des éléments du menu contextuel (boutons DMP, MAIL, MSSANTE, etc.)
    Dim EnvoyerDocumentDmp As New ToolStripMenuItem
    ''' <summary>
    ''' These menu items are built by field initializers, so they already exist when the constructor
    ''' body calls InitializeComponent.
    ''' </summary>
    Dim ModifierStatutDocumentDmp As New ToolStripMenuItem
    Dim EnvoyerDocumentMAIL As New ToolStripMenuItem
    Dim EnvoyerDocumentMSSANTE As New ToolStripMenuItem

    Dim actionSuite As Boolean = False
    Public chargee As Boolean = False
    Dim enResizeColonneCourrier As Boolean = False
    Dim elementSousSouris As Integer = -1
    ' Variables permettant de gérer le drop down des combo box contenu dans la listview (ici codage et coution).
    Private numlignefocus As Integer
    Private combofocus As ComboBox
    Private textboxfocus As TextBox

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' Assigning MdiParent requires MDIForm1 to be an MDI container, or an exception is thrown;
        ' showing the parent makes sure the child has a visible host.
        MdiParent = My.Forms.MDIForm1
        My.Forms.MDIForm1.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; during finalization only
        ' the base cleanup runs.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, so the window handle and child controls are released in both
        ' cases.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls; assigning a new instance moves those
    ''' handlers to it.
    ''' </summary>
    Public WithEvents Combo1 As ComboBox
    Public WithEvents Text4 As TextBox
    Public WithEvents PictureRisize As PictureBox
    Public WithEvents Bt_suite As Button
    Public WithEvents Btdirectprint As Button
    Public WithEvents Command3 As Button
    Public WithEvents Command2 As Button
    Public WithEvents Command1 As Button
    Public WithEvents Text9 As TextBox
    Public WithEvents Text5 As TextBox
    Public WithEvents Text6 As TextBox
    Public WithEvents Text7 As TextBox
    Public WithEvents text8 As ComboBox
    Public WithEvents Combo2 As ComboBox
    Public WithEvents combomedtrait As ListView
    Public WithEvents Text10 As TextBox
    Public WithEvents SSCommand9 As Button
    Public WithEvents Text2 As TextBox
    Public WithEvents SSCommand6 As Button
    Public WithEvents BTenvoyer As Button
    Public WithEvents Ribbon12 As Button
    Public WithEvents RibbonAB As Button
    Public WithEvents Command3D3 As Button
    Public WithEvents text_renommer As TextBox
    Public WithEvents Combocourrier As ListView
    Public WithEvents Text1 As TextBox
    Public WithEvents BTfermer As Button
    Public WithEvents BTsupprimer As Button
    Public WithEvents BTvisuancien As Button
    Public WithEvents SSCommand8 As Button
    Public WithEvents ladate As DateTimePicker
    Public WithEvents btsupcourt As Button
    Public WithEvents SSCommand7 As Button
    Public WithEvents SSCommand5 As Button
    Public WithEvents SSCommand1 As Button
    Public WithEvents Panelinfos As Button
    Public WithEvents Panel3D4 As Button
End Class
