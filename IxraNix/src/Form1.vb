''' <summary>
''' A fading form that shows g_version, calls minute2(2) on load, and raises its opacity by 0.01 per
''' timer tick. Once fully opaque with FormMpas hidden, it stops the timer, calls minute2(4) and
''' disposes itself. While FormMpas is visible, each tick puts focus back on its Text1 field.
''' </summary>
Friend Class Form1

    Private Sub Form1_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click

        If FormMpas.Visible = False Then

            Me.Opacity = 1
            ' Lets the full-opacity repaint happen before closing.
            System.Windows.Forms.Application.DoEvents()
            Me.Close()

        End If

    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        If Me.Opacity >= 1 Then

            If FormMpas.Visible = False Then

                Timer1.Enabled = False
                Call minute2(4)
                Me.Dispose()

            End If


        End If

        ' WinForms caps Opacity at 1, so later ticks keep it at 1.
        Me.Opacity = Me.Opacity + 0.01


        If FormMpas.Visible = True Then

            'Si le bouton Valider de Formmpas n'est pas actif 
            If FormMpas.BtOk.Focused = False Then

                'Si la fenetre d'information de mpas n'est pas affichée 
                If FormMpas.Panel_info.Visible = False Then

                    ' Leaves focus alone when the cancel button has it.
                    If FormMpas.BtAnnuler.Focused = False Then FormMpas.Text1.Focus()

                End If

            End If

        End If

    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.Dispose()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Timer1.Enabled = True
        Label1.Text = g_version

        Call minute2(2)

    End Sub

    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

    End Sub

End Class
