' Form that passes itself to Gere_Resize_police when shown, then on each Timer1 tick advances a
' text spinner in Lbltimer and sets a wait cursor.
Option Strict Off
Option Explicit On
Friend Class formMSG_S
    Inherits System.Windows.Forms.Form


    Private Sub formMSG_S_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Call Gere_Resize_police(Me, False)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        ' Cycles \ | / - and back to \; any other text, such as an empty label, restarts the cycle
        ' at -.
        Select Case Lbltimer.Text
            Case "\"
                Lbltimer.Text = "|"
            Case "|"
                Lbltimer.Text = "/"
            Case "/"
                Lbltimer.Text = "-"
            Case "-"
                Lbltimer.Text = "\"
            Case Else
                Lbltimer.Text = "-"
        End Select

        Me.Refresh()
        Cursor.Current = Cursors.WaitCursor
        ' Processes pending window messages after the forced repaint, so other UI events are
        ' handled between ticks.
        Application.DoEvents()
    End Sub
End Class
