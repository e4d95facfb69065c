Partial Class Form3
    Inherits System.Windows.Forms.Form

    Dim antearray(7) As Short
    Dim me_hided As Boolean = False
    Public chargee As Boolean = False
    Dim actionSuite As Boolean = False
    Dim synapseRecording As Boolean = False
    Dim tempWav As String = "temp.wav"
    Dim mp3File As String = "enregistrement.mp3"
    Dim blockIndex As Integer = 0
    Dim translateText As String = ""
    Dim dictionaryRTFIcones As New Dictionary(Of String, String)

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Declaration.enresize = True
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()
        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Me.MdiParent = My.Forms.MDIForm1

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

    Public WithEvents AnteStruct1 As AnteStruct
    Public WithEvents RichTextBoxflash As System.Windows.Forms.RichTextBox
    Public WithEvents Comboflash As System.Windows.Forms.ComboBox
    Public WithEvents _Comboante_6 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_6 As System.Windows.Forms.RichTextBox
    Public WithEvents _textante_0 As System.Windows.Forms.RichTextBox
    Public WithEvents _Comboante_1 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_1 As System.Windows.Forms.RichTextBox

    Public WithEvents _Comboante_2 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_2 As System.Windows.Forms.RichTextBox
    Public WithEvents _Comboante_3 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_3 As System.Windows.Forms.RichTextBox
    Public WithEvents _Comboante_4 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_4 As System.Windows.Forms.RichTextBox
    Public WithEvents _Comboante_5 As System.Windows.Forms.ComboBox
    Public WithEvents _textante_5 As System.Windows.Forms.RichTextBox
    Public WithEvents PictureRisize As System.Windows.Forms.PictureBox
    Public WithEvents TimerChrono As System.Windows.Forms.Timer
    Public WithEvents _BtChrono_0 As System.Windows.Forms.Button
    Public WithEvents _BtChrono_1 As System.Windows.Forms.Button
    Public WithEvents LabelChrono As System.Windows.Forms.Label

    Public WithEvents PanelChrono As System.Windows.Forms.Panel
    Public WithEvents Bt_suite As System.Windows.Forms.Button
    Public WithEvents Text3 As System.Windows.Forms.RichTextBox
    Public WithEvents BTfermer As System.Windows.Forms.Button

    Public WithEvents BTenregistrer As System.Windows.Forms.Button
    Public WithEvents Btannuler As System.Windows.Forms.Button
    Public WithEvents consultation As System.Windows.Forms.RichTextBox

    Public WithEvents BTconsultype As System.Windows.Forms.Button
    Public WithEvents BTPathologieType As System.Windows.Forms.Button
    Public WithEvents SSCommand3 As System.Windows.Forms.Button
    Public WithEvents SScommand1 As System.Windows.Forms.Button
    Public WithEvents sscommand2 As System.Windows.Forms.Button
    Public WithEvents Command3D3 As System.Windows.Forms.Button
    Public WithEvents Command3D2 As System.Windows.Forms.Button
    Public WithEvents SSPanel2 As System.Windows.Forms.Label
    Public WithEvents text4 As System.Windows.Forms.Timer
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Timer_load_ico As System.Windows.Forms.Timer
    Public WithEvents _panel_new_icone_0 As System.Windows.Forms.PictureBox
    Public WithEvents panel_new_liste As System.Windows.Forms.Panel
    Public WithEvents _panel_icone_0 As System.Windows.Forms.PictureBox
    Public WithEvents motif As System.Windows.Forms.TextBox
End Class
