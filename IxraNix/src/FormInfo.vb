Option Strict Off
Option Explicit On

''' <summary>
''' The "about" window: the program, its version, the workstation and user, and the files it
''' works with (the user ini and the databases).
''' </summary>
Public Class FormInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created by InitializeComponent and released by Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents BtOk As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 28)
        Me.Label1.Text = "IxraNix"
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(400, 20)
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 40)
        Me.Label4.Location = New System.Drawing.Point(12, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(400, 60)
        Me.Label5.Location = New System.Drawing.Point(12, 178)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Location = New System.Drawing.Point(170, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 20)
        Me.BtOk.Location = New System.Drawing.Point(337, 182)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(75, 25)
        Me.BtOk.Text = "OK"
        Me.AcceptButton = Me.BtOk
        Me.CancelButton = Me.BtOk
        Me.ClientSize = New System.Drawing.Size(424, 219)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BtOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "A propos d'IxraNix"
        Me.ResumeLayout(False)
    End Sub

    Private Sub FormInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Label2.Text = "Version " & My.Application.Info.Version.ToString()
        ' A nonzero vardemo shows "démonstration" in place of g_NumPC.
        Label5.Text = "Licence : " & If(vardemo <> 0, "démonstration", g_NumPC)
        ' Shows today's date at the moment the window loads, in day/month/year order.
        Label6.Text = Format(Now, "dd/MM/yyyy")
        Label3.Text = "Poste : " & varposte & vbCrLf & "Utilisateur : " & G_profilUser
        ' The three paths go on separate lines so each can be read whole in the 60-pixel-high
        ' label.
        Label4.Text = "Fichier de paramètres : " & Filenameini & vbCrLf & "Base : " & varpathdb & vbCrLf & "Comptabilité : " & varpathdbc
    End Sub

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtOk.Click
        ' BtOk is both AcceptButton and CancelButton, so Enter and Escape both close the window
        ' through this handler.
        Me.Close()
    End Sub

End Class
