' Declares the designer-managed controls of a dictionary search form, including a tree view,
' context menu items, buttons, a timer, image lists and layout panels, together with the public
' and private fields that hold its settings and state. The constructor builds the controls through
' InitializeComponent, and Dispose releases the shared component container before the base form
' cleans up.
Imports System.Drawing.Color
Imports Microsoft.Win32


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S_RechercheDictionnaire
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Owned components are released only on an explicit Dispose (Disposing True), because on
		' the finalizer path other managed objects may already be gone; MyBase.Dispose runs in
		' both cases so the form's own resources are freed.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnucategID As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnucategMonter As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnucategDescendre As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnucategSupprimer As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnucateg As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRechID As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRechAjouter As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRechSupprimer As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRech As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Despite its name this is a ContextMenuStrip, so it shows as a pop-up menu, not a menu bar.
	''' </summary>
	Public WithEvents MainMenu1 As System.Windows.Forms.ContextMenuStrip
	Public WithEvents btnAnnuler As System.Windows.Forms.Button
	Public WithEvents btnEnregistrer As System.Windows.Forms.Button
	Public WithEvents PTimer As System.Windows.Forms.Timer
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	''' <summary>
	''' VB6 compatibility LabelArray, which groups labels so they can be addressed by index like a
	''' VB6 control array.
	''' </summary>
	Public WithEvents lblDans As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblRechDe As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Friend WithEvents Liste As System.Windows.Forms.TreeView
	Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
	Friend WithEvents TLP2 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents TLP3 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents TLP1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents cbIntegrerCode As System.Windows.Forms.CheckBox
#End Region 

    ''' <summary>
    ''' Shared, so this flag is one value for every instance of the form and keeps its value between
    ''' openings of the form.
    ''' </summary>
    Public Shared integrerCode As Boolean = False
    Public db As DAO.Database
    Public Ini As String
    Public Mode As Short
    Public Titre As String
    Public consultant As String
    Public IdPatient As Integer
    Public AvecVidal As Boolean
    Public AvecBCB As Boolean
    Public S_backcolor As Color
    Public S_forecolor As Color
    Public S_backcolorZS As Color
    Public S_forecolorZS As Color


    ''' <summary>
    ''' Three separate Short thresholds, one per search source as named, so each source can have its
    ''' own minimum.
    ''' </summary>
    Public MinLettreRechercheBCB As Short
    Public MinLettreRechercheVidal As Short
    Public MinLettreRechercheDictionnaire As Short


    Public DefautOnglet As Short
    Public DefautOngletRecherche As Short
    Public DefautTexteRecherche As String
    Public MaxResultatsRecherche As Integer

    Public IdCategorie As Integer


    ''' <summary>
    ''' Same element type as m_Donnees, but held in a separate array.
    ''' </summary>
    Public donnees_a_charger() As S_General.T_DonneeStruct
    Public EstModifie As Boolean

    Private m_AvecPathologies As Boolean
    Private m_AvecSubstances As Boolean

    Public m_Donnees() As S_General.T_DonneeStruct
    Private m_ElementSelectionne As Integer
    Private m_Actualiser As Boolean
    Private m_ChargementEC As Boolean
    Private m_NePasRechercher As Boolean
    Private m_IlResteDesResultats As Boolean
    ''' <summary>
    ''' Starts True, while EstModifie starts False.
    ''' </summary>
    Public enregistre As Boolean = True
End Class
