' Designer-generated declarations for an MDI child form: its controls, three DAO recordsets,
' several Short, String and Integer state fields, extra menu items built in code, and a thread and
' string collection for drag-and-drop. The constructor builds the controls first, then attaches
' the form to the application's MDI parent and shows that parent. Dispose releases only what sits
' in the components container before handing off to the base form.
Imports System.Threading
Imports Fisigrille

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class Form6cor
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ListView2 As System.Windows.Forms.ListView
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents Bt_suite As System.Windows.Forms.Button
    Public WithEvents Ribbon12 As System.Windows.Forms.Button
    Public WithEvents RibbonAB As System.Windows.Forms.Button
    Public WithEvents Command3D3 As System.Windows.Forms.Button
    Public WithEvents BTVisualiser As System.Windows.Forms.Button
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Btactualiser As System.Windows.Forms.Button
    Public WithEvents BTfermer As System.Windows.Forms.Button
    Friend WithEvents BTsupprimer As System.Windows.Forms.Button
    Friend WithEvents btsaisie As System.Windows.Forms.Button
    Friend WithEvents Btscan As System.Windows.Forms.Button
    Friend WithEvents Btimporter As System.Windows.Forms.Button
    Friend WithEvents Btconsultype As System.Windows.Forms.Button
    Friend WithEvents SSPanel1 As System.Windows.Forms.Panel
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TLP0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1_2_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1_2_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1_2_2_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1_2_2_2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1_2_1_1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Shape1 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI2_Importer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI2_Visualiser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI2_Renommer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI2_Supprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMI2_Classer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConfigurerLesDossiersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI2_Courrier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RendreInvisibleAuxAutresUtilisateursToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Recordsets are held at class level so they stay open across event handlers. They are not in
    ''' the components container, so Dispose below does not close them.
    ''' </summary>
    Private dsize As DAO.Recordset
    Private mydynalist As DAO.Recordset
    Private mydyna As DAO.Recordset
    Private varresize As Short
    Private varsize As Short
    Private painted As Short
    Private repaint As Short
    Private Xshellcor As Short
    Private fichiertif As String
    Private vnewcorres As String
    Private vf5x As Integer
    Private vf5y As Integer
    ''' <summary>
    ''' VB.NET Long is 64-bit, wider than the Short and Integer fields around it.
    ''' </summary>
    Private vbarre As Long 'pour recuperer la valeur de la ligne maj f8
    Private me_hided As Boolean = False

    ''' <summary>
    ''' Field initializers run before the constructor body, so these items exist before
    ''' InitializeComponent. They belong to no menu strip until code adds them.
    ''' </summary>
    Private EnvoyerDocumentDmp As New System.Windows.Forms.ToolStripMenuItem
    Private EnvoyerDocumentMAIL As New System.Windows.Forms.ToolStripMenuItem
    Private EnvoyerDocumentMSSANTE As New System.Windows.Forms.ToolStripMenuItem
    Private VoirMetadonnees As New System.Windows.Forms.ToolStripMenuItem
    Dim numMess As Integer


    ''' <summary>
    ''' Stays Nothing until a thread is assigned, so callers can test for Nothing to see whether a
    ''' drag-and-drop thread was ever started.
    ''' </summary>
    Public dragDropThread As Thread = Nothing

    ''' <summary>
    ''' Starts empty and is private, so only this class can fill or read it.
    ''' </summary>
    Private fileListDragDrop As New System.Collections.Specialized.StringCollection

    Public chargee As Boolean = False 'flag si Form6cor est chargé

    'pour les raccourcis 
    Public actionSuite As Boolean = False

    Private ModifierStatutDocumentDmp As New System.Windows.Forms.ToolStripMenuItem

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' This must come after InitializeComponent so the controls already exist when the form
        ' joins the MDI container. My.Forms creates the parent's default instance on first access
        ' if it does not exist yet.
        MdiParent = My.Forms.MDIForm1
        ' Shows the parent but not this form, which still has to be shown by whoever created it.
        My.Forms.MDIForm1.Show()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' When Disposing is False the call comes from finalization, so other managed objects such
        ' as components must not be touched.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths so the base Form always releases its window handle and child
        ' controls.
        MyBase.Dispose(Disposing)
    End Sub

End Class
