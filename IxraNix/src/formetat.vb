' Declares part of a Windows Forms form. The constructor builds the controls through
' InitializeComponent. The Dispose override releases the components container before handing off
' to the base form. WithEvents fields hold the form's list views, buttons, radio buttons, check
' boxes, text boxes, labels, panels and a timer. Three private string fields carry per-instance
' state and start empty for every new form.
Imports DAO
Imports ADODB

Partial Class formetat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The control fields below are declared without New, so they hold Nothing until assigned.
    ''' InitializeComponent runs as the first step of construction so they are populated before any
    ''' other code on the form uses them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposing is True when called through Dispose() and False from the finalizer. Managed
    ''' components are released only in the True case, since during finalization they may already
    ''' have been finalized.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            ' This guard means a form whose components container was never created disposes
            ' without a NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own resources, such as its window
        ' handle, are released whether or not managed cleanup happened.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets methods bind with Handles clauses. Assigning a new control to one of these
    ''' fields detaches the handlers from the old control and attaches them to the new one.
    ''' </summary>
    Public WithEvents ListView2 As System.Windows.Forms.ListView
    Public WithEvents BTannulerreglement As System.Windows.Forms.Button
    Public WithEvents BTokreglement As System.Windows.Forms.Button
    Public WithEvents _Option_f_e_r_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_f_e_r_1 As System.Windows.Forms.RadioButton
    Public WithEvents Labelcompte As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Panel3D4 As System.Windows.Forms.Panel
    Public WithEvents Comboorga As System.Windows.Forms.ComboBox
    Public WithEvents Frame3D11 As System.Windows.Forms.Panel
    Public WithEvents Checkregle As System.Windows.Forms.CheckBox
    Public WithEvents Frame3D14 As System.Windows.Forms.Panel
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Frame3D13 As System.Windows.Forms.Panel
    Public WithEvents Panelreglement As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' without marshalling.
    ''' </summary>
    Public WithEvents Timer5 As System.Windows.Forms.Timer
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents SSPanel8 As System.Windows.Forms.Panel
    Public WithEvents btprint As System.Windows.Forms.Button
    Public WithEvents SSCheck_uniq As System.Windows.Forms.CheckBox
    Public WithEvents _Option_f_e_recette_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_f_e_recette_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_f_e_recette_1 As System.Windows.Forms.RadioButton
    Public WithEvents SSFrame2 As System.Windows.Forms.Panel
    Public WithEvents _Option_f_e_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option_f_e_0 As System.Windows.Forms.RadioButton
    Public WithEvents SSFrame1 As System.Windows.Forms.Panel
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents btselok As System.Windows.Forms.Button
    Public WithEvents Command3D1 As System.Windows.Forms.Button
    Public WithEvents Check3D3 As System.Windows.Forms.CheckBox
    Public WithEvents Check3D2 As System.Windows.Forms.CheckBox
    Public WithEvents Check3D1 As System.Windows.Forms.CheckBox
    Public WithEvents Frame3D10 As System.Windows.Forms.Panel
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Frame3D3 As System.Windows.Forms.Panel
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Paneliste As System.Windows.Forms.Panel
    Public WithEvents BTvisu As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, and each instance starts with its
    ''' own empty values.
    ''' </summary>
    Dim l_titreetat As String = ""
    Dim l_chrsepa As String = ""
    Dim l_NOVISITE As String = ""

End Class
