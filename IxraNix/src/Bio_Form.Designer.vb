Partial Class Bio_Form
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        me_hided = False
        forceExamenOuverture = 0
        actionSuite = False
        listeUnitesBase = New String() {"m", "g", "L", "s", "U", "UI", "UA", "mol"}

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Me.MdiParent = IxraNix.MDIForm1
        MDIForm1.Show()
    End Sub

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents PictureRisize As PictureBox
    Public WithEvents SSRUp As System.Windows.Forms.Button
    Friend WithEvents SSRDown As System.Windows.Forms.Button
    Friend WithEvents SSCmdRenouvelCom As Button
    Friend WithEvents panelline As Panel
    Public WithEvents SSCmdanul As System.Windows.Forms.Button
    Friend WithEvents TxtTel As System.Windows.Forms.TextBox
    Friend WithEvents TxtVille As System.Windows.Forms.TextBox
    Friend WithEvents TxtCp As System.Windows.Forms.TextBox
    Friend WithEvents TxtAd2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtAd1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtNomLabo As System.Windows.Forms.TextBox
    Friend WithEvents CmdConfigLabo As System.Windows.Forms.Button
    Friend WithEvents CmdAll As System.Windows.Forms.Button
    Friend WithEvents DTPResult As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents DTPBio As System.Windows.Forms.DateTimePicker
    Public WithEvents SSPanelResUnit As System.Windows.Forms.Button
    Friend WithEvents Btannuler As System.Windows.Forms.Button
    Public WithEvents BTenregistrer As System.Windows.Forms.Button
    Friend WithEvents BTfermer As System.Windows.Forms.Button
    Friend WithEvents CmbLabo As System.Windows.Forms.ComboBox
    Public WithEvents FisiPresent As System.Windows.Forms.ListView
    Friend WithEvents CmbOldLabo As System.Windows.Forms.ComboBox
    Public WithEvents SSCmdConfigEx As System.Windows.Forms.Button
    Public WithEvents CmdSelecLign As System.Windows.Forms.Button
    Public WithEvents CmdDown As System.Windows.Forms.Button
    Friend WithEvents CmdAllCancel As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents SSCommand1 As System.Windows.Forms.Button
    Public WithEvents Bt_suite As System.Windows.Forms.Button
    Public WithEvents text0 As System.Windows.Forms.Label
End Class
