Option Strict Off
Option Explicit On

''' <summary>
''' The password window of the start (mot_de_passe shows it once varmp holds the expected
''' password). A right password closes it; a wrong one is refused and asked again, and after
''' three wrong tries, or with Quitter, the program ends. The information panel tells what is
''' expected.
''' </summary>
Public Class FormMpas
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Public WithEvents shape1 As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents BtOk As System.Windows.Forms.Button
    Public WithEvents BtAnnuler As System.Windows.Forms.Button
    Public WithEvents BtInfo As System.Windows.Forms.Button
    Public WithEvents Panel_info As System.Windows.Forms.Panel
    Public WithEvents Label_info As System.Windows.Forms.Label

    ''' <summary>
    ''' Counts wrong passwords since the last load; the third one closes the window.
    ''' </summary>
    Private essais As Integer = 0
    ''' <summary>
    ''' Set only by a right password; FormMpas_FormClosed reads it to decide whether the program
    ''' goes on.
    ''' </summary>
    Private accepte As Boolean = False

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
        Me.shape1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.BtAnnuler = New System.Windows.Forms.Button()
        Me.BtInfo = New System.Windows.Forms.Button()
        Me.Panel_info = New System.Windows.Forms.Panel()
        Me.Label_info = New System.Windows.Forms.Label()
        Me.shape1.SuspendLayout()
        Me.Panel_info.SuspendLayout()
        Me.SuspendLayout()
        '
        'shape1
        '
        Me.shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shape1.Controls.Add(Me.Label1)
        Me.shape1.Controls.Add(Me.Text1)
        Me.shape1.Location = New System.Drawing.Point(8, 8)
        Me.shape1.Name = "shape1"
        Me.shape1.Size = New System.Drawing.Size(312, 64)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(290, 18)
        Me.Label1.Text = "Mot de passe :"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(8, 30)
        Me.Text1.Name = "Text1"
        Me.Text1.PasswordChar = "*"c
        Me.Text1.Size = New System.Drawing.Size(290, 20)
        Me.Text1.TabIndex = 0
        '
        'BtOk
        '
        Me.BtOk.Location = New System.Drawing.Point(164, 80)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(75, 25)
        Me.BtOk.TabIndex = 1
        Me.BtOk.Text = "Valider"
        '
        'BtAnnuler
        '
        Me.BtAnnuler.Location = New System.Drawing.Point(245, 80)
        Me.BtAnnuler.Name = "BtAnnuler"
        Me.BtAnnuler.Size = New System.Drawing.Size(75, 25)
        Me.BtAnnuler.TabIndex = 2
        Me.BtAnnuler.Text = "Quitter"
        '
        'BtInfo
        '
        Me.BtInfo.Location = New System.Drawing.Point(8, 80)
        Me.BtInfo.Name = "BtInfo"
        Me.BtInfo.Size = New System.Drawing.Size(25, 25)
        Me.BtInfo.TabIndex = 3
        Me.BtInfo.Text = "?"
        '
        'Panel_info
        '
        Me.Panel_info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_info.Controls.Add(Me.Label_info)
        Me.Panel_info.Location = New System.Drawing.Point(8, 112)
        Me.Panel_info.Name = "Panel_info"
        Me.Panel_info.Size = New System.Drawing.Size(312, 48)
        Me.Panel_info.Visible = False
        Me.Label_info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_info.Name = "Label_info"
        Me.Label_info.Text = "Saisissez le mot de passe de l'utilisateur choisi à la connexion. Il se change dans les paramètres des utilisateurs."
        '
        'FormMpas
        '
        Me.AcceptButton = Me.BtOk
        Me.CancelButton = Me.BtAnnuler
        Me.ClientSize = New System.Drawing.Size(328, 114)
        Me.Controls.Add(Me.shape1)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.BtAnnuler)
        Me.Controls.Add(Me.BtInfo)
        Me.Controls.Add(Me.Panel_info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMpas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IxraNix - Mot de passe"
        Me.shape1.ResumeLayout(False)
        Me.shape1.PerformLayout()
        Me.Panel_info.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Private Sub FormMpas_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Reset at each load, so a window shown again gives three fresh tries with an empty box.
        essais = 0
        accepte = False
        Text1.Text = ""
        ' Names the user in the prompt when one is known; otherwise the designer text stays.
        If G_profilUser <> "" Then Label1.Text = "Mot de passe de " & G_profilUser & " :"
    End Sub

    ''' <summary>True when the typed password is the expected one (varmp).</summary>
    Public Function verifier(ByVal saisie As String) As Boolean
        ' An exact string comparison with no trimming, so an extra space or a different case is
        ' refused.
        Return saisie = varmp
    End Function

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtOk.Click
        If verifier(Text1.Text) Then
            accepte = True
            ' accepte must be set before Close, since Close raises FormClosed, which ends the
            ' program while accepte is False.
            Me.Close()
            Exit Sub
        End If
        essais += 1
        Beep()
        ' For example, after two refusals essais is 2; the third wrong entry makes it 3, shows the
        ' final message and closes with accepte False, which ends the program.
        If essais >= 3 Then
            MsgBox("Mot de passe incorrect.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "IxraNix")
            Me.Close()
            Exit Sub
        End If
        MsgBox("Mot de passe incorrect, recommencez.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "IxraNix")
        ' The wrong entry is cleared so the next try starts empty.
        Text1.Text = ""
        Text1.Focus()
    End Sub

    Private Sub BtAnnuler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAnnuler.Click
        ' Closing with accepte still False ends the program; Escape, as CancelButton, leads here
        ' too.
        Me.Close()
    End Sub

    Private Sub BtInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtInfo.Click
        Panel_info.Visible = Not Panel_info.Visible
        ' The panel sits at y 112 and is 48 high, so 168 shows it whole and 114 hides the space
        ' below the buttons.
        Me.ClientSize = New System.Drawing.Size(328, If(Panel_info.Visible, 168, 114))
    End Sub

    ' Without the right password the program does not go on.
    Private Sub FormMpas_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole program at once, so no other form opens after a refused or abandoned
        ' password.
        If Not accepte Then End
    End Sub

End Class
