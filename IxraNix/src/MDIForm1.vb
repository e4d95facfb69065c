' Partial class MDIForm1 is a Windows Forms form that holds one shared slot for a form instance
' and one shared TalkForm chat window. It also holds the WithEvents fields for its ToolStrip menu
' items and separators. The constructor clears plusInfosStatusURL before InitializeComponent runs,
' and the Dispose override releases the components container before handing off to the base form.
Imports NAudio.Wave
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports TLSi_AssertionLibrary2
Imports System.Windows.Forms
Imports System.ServiceModel
Imports IxraNix.MDIForm1

Partial Class MDIForm1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Nothing until some code assigns it, so any reader must handle the Nothing case.
    ''' </summary>
    Public Shared mdiform_instance As MDIForm1 = Nothing
    ''' <summary>
    ''' Shared initializers run once per type, before the first MDIForm1 is constructed, so every
    ''' instance refers to this same TalkForm.
    ''' </summary>
    Public Shared chatForm As New TLSi_AssertionLibrary2.ChatUtil.TalkForm

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor instead of into it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        ' Assigned before InitializeComponent, so code running during component setup sees an
        ' empty string rather than Nothing.
        plusInfosStatusURL = ""
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True for an explicit Dispose call and False from finalization, where other
        ' managed objects must not be touched.
        If Disposing Then
            ' The container can be Nothing when the form has no components, and this check avoids
            ' a NullReferenceException.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs on both paths, so the base form always releases its own resources and window
        ' handle.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these items, and assigning a new object to a field
    ''' moves those handlers to the new item.
    ''' </summary>
    Public WithEvents _menufichier_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' In this numbered series, separators and menu items share one index sequence, so an item's
    ''' suffix is its position in the series.
    ''' </summary>
    Public WithEvents _menufichier_4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menufichier_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menufichier_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menufichier_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menufichier_11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menufichier_13 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menufichier_14 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menufichierlist_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menusepa As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menuquitter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menu_0 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _nenuclpb_0 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _nenuclpb_1 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _nenuclpb_2 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _nenuclpb_3 As Windows.Forms.ToolStripSeparator
    Public WithEvents _nenuclpb_4 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _nenuclpb_5 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _menu_1 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menuecran_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_10 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_11 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuecran_12 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menu_2 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _menu_3 As Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuarchive_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuarchive_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuarchiveliste_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menuarchiveliste_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menu_4 As Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Like the other menu fields, this is Public, so code outside the form can read or replace it.
    ''' </summary>
    Public WithEvents _menu_5 As Windows.Forms.ToolStripMenuItem
#End Region
End Class
