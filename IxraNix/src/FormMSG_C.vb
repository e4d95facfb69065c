' The input box of the program: Label1 holds the question, Text1 the answer and SSCheck1 an
' optional tick. The answer goes into Declaration.v_type_MSG_C when the box closes.
Friend Class FormMSG_C
    Inherits System.Windows.Forms.Form

    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents SSCheck1 As System.Windows.Forms.CheckBox
    Public WithEvents BTok As System.Windows.Forms.Button
    Public WithEvents BTannuler As System.Windows.Forms.Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.AcceptButton = BTok
        Me.CancelButton = BTannuler
    End Sub

    Private Sub FormMSG_C_Load(sender As Object, e As EventArgs) Handles Me.Load
        centerform(Me)
        Text1.Focus()
        Text1.SelectAll()
    End Sub

    ' Shown, hidden, then shown modal by Bio_options, as FormMSG: enabled again when it appears (Mono's ShowDialog
    ' disables the forms already open).
    Private Sub FormMSG_C_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Me.Enabled = True
    End Sub

    Private Sub BTok_Click(sender As Object, e As EventArgs) Handles BTok.Click
        v_type_MSG_C.MSG_C_name = Text1.Text
        v_type_MSG_C.MSG_C_check = IIf(SSCheck1.Visible And SSCheck1.Checked, 1, 0)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    Private Sub BTannuler_Click(sender As Object, e As EventArgs) Handles BTannuler.Click
        v_type_MSG_C.MSG_C_name = ""
        v_type_MSG_C.MSG_C_check = 0
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

End Class
