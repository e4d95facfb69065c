Option Strict Off
Option Explicit On

''' <summary>
''' Change of password of a user (load_form_cmp puts his identifier in Label5.Tag and his name
''' in Label5.Text). The new password is typed twice; save_mp stores it, coded, for that user.
''' </summary>
Public Class FormCMP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created by InitializeComponent and released by Dispose when disposing is True.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public WithEvents Shape1 As System.Windows.Forms.Panel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents BtOk As System.Windows.Forms.Button
    Public WithEvents BtAnnuler As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Managed components are released only on an explicit Dispose; the finalizer path passes False
    ''' and must not touch them.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Shape1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Text2 = New System.Windows.Forms.TextBox()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.BtAnnuler = New System.Windows.Forms.Button()
        Me.Shape1.SuspendLayout()
        Me.SuspendLayout()
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Controls.Add(Me.Label5)
        Me.Shape1.Controls.Add(Me.Label1)
        Me.Shape1.Controls.Add(Me.Text1)
        Me.Shape1.Controls.Add(Me.Label2)
        Me.Shape1.Controls.Add(Me.Text2)
        Me.Shape1.Location = New System.Drawing.Point(8, 8)
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Size = New System.Drawing.Size(312, 128)
        Me.Label5.Location = New System.Drawing.Point(8, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(290, 18)
        Me.Label5.Tag = "0"
        Me.Label5.Text = ""
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(290, 18)
        Me.Label1.Text = "Nouveau mot de passe :"
        Me.Text1.Location = New System.Drawing.Point(8, 50)
        Me.Text1.Name = "Text1"
        Me.Text1.PasswordChar = "*"c
        Me.Text1.Size = New System.Drawing.Size(290, 20)
        Me.Text1.TabIndex = 0
        Me.Label2.Location = New System.Drawing.Point(8, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(290, 18)
        Me.Label2.Text = "Confirmez le mot de passe :"
        Me.Text2.Location = New System.Drawing.Point(8, 96)
        Me.Text2.Name = "Text2"
        Me.Text2.PasswordChar = "*"c
        Me.Text2.Size = New System.Drawing.Size(290, 20)
        Me.Text2.TabIndex = 1
        Me.BtOk.Location = New System.Drawing.Point(164, 144)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(75, 25)
        Me.BtOk.TabIndex = 2
        Me.BtOk.Text = "Valider"
        Me.BtAnnuler.Location = New System.Drawing.Point(245, 144)
        Me.BtAnnuler.Name = "BtAnnuler"
        Me.BtAnnuler.Size = New System.Drawing.Size(75, 25)
        Me.BtAnnuler.TabIndex = 3
        Me.BtAnnuler.Text = "Annuler"
        Me.AcceptButton = Me.BtOk
        Me.CancelButton = Me.BtAnnuler
        Me.ClientSize = New System.Drawing.Size(328, 178)
        Me.Controls.Add(Me.Shape1)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.BtAnnuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCMP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Changer le mot de passe"
        Me.Shape1.ResumeLayout(False)
        Me.Shape1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    ' Shown, hidden, then shown modal by MODUL_MP, as FormMSG: enabled again when it appears (Mono's ShowDialog
    ' disables the forms already open).
    Private Sub FormCMP_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Me.Enabled = True
    End Sub

    Private Sub BtOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtOk.Click
        ' On a mismatch only the confirmation box is emptied and focused, so the user keeps the
        ' first entry and retypes just the second one.
        If Text1.Text <> Text2.Text Then
            MsgBox("Le mot de passe est mal confirmé.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Text2.Text = ""
            Text2.Focus()
            Exit Sub
        End If
        ' The identifier comes from Label5.Tag, which InitializeComponent sets to "0", so a form
        ' shown without a user set passes "0"; save_mp receives the two text boxes themselves, not
        ' their text.
        save_mp(Text1, Text2, CStr(Label5.Tag))
        ' Calling Close on a form already disposed raises ObjectDisposedException, so the form is
        ' closed only if it still exists once save_mp returns.
        If Not Me.IsDisposed Then Me.Close()
    End Sub

    Private Sub BtAnnuler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtAnnuler.Click
        ' Nothing is saved; BtAnnuler is also the CancelButton, so Escape leads here.
        Me.Close()
    End Sub

End Class
