Friend Class FormMSG

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        vMSG = 0
        Me.Close()
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' The options are mutually exclusive and Option1 starts checked, so OK stores 1 to 4.
        If Option1.Checked = True Then vMSG = 1
        If Option2.Checked = True Then vMSG = 2
        If Option3.Checked = True Then vMSG = 3
        If Option4.Checked = True Then vMSG = 4
        Me.Close()
    End Sub

    Private Sub FormMSG_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MyBase.Dispose()
    End Sub

    ' Callers Show and Hide the box before ShowDialog; Mono's ShowDialog then disables it with the other
    ' open forms, and the box ignored the clicks: it enables itself again when it appears.
    Private Sub FormMSG_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Me.Enabled = True
    End Sub

    Private Sub TLP0_Resize(sender As System.Object, e As System.EventArgs) Handles TLP0.Resize
        If MDIForm1.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Sub
        If enresize Then Exit Sub
        ' Tag keeps the last handled size as "height,width", e.g. "219,490", so an unchanged size
        ' skips the font rescale.
        If TLP0.Tag = CStr(TLP0.Height) & "," & CStr(TLP0.Width) Then Exit Sub
        TLP0.Tag = CStr(TLP0.Height) & "," & CStr(TLP0.Width)
        TLP0.SuspendLayout()
        SIZING.Gere_Resize_police(Me, False)
        TLP0.ResumeLayout()
    End Sub
End Class
