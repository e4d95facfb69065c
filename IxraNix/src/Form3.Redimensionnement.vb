Option Strict Off
Option Explicit On

''' <summary>The window's own events, as the other patient screens handle them (see Divers.Complements' fenetre_*).</summary>
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    Private Sub Form3_ResizeBegin(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeBegin
        fenetre_ResizeBegin(Me)
    End Sub

    Private Sub Form3_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        fenetre_ResizeEnd(Me, TLP0)
    End Sub

    Private Sub Form3_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        fenetre_SizeChanged(Me)
    End Sub

    Private Sub TLP0_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles TLP0.Resize
        fenetre_TLP0_Resize(Me, TLP0)
    End Sub

    Private Sub Form3_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        fenetre_VisibleChanged(Me)
    End Sub

    ''' <summary>The chronometer buttons, shown while the mouse is on its time, go two seconds after it leaves.</summary>
    Private Sub LabelChrono_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles LabelChrono.MouseLeave
        TimerBtChrono.Enabled = False
        TimerBtChrono.Enabled = True
    End Sub

    Private Sub TimerBtChrono_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerBtChrono.Tick
        If PanelChrono.ClientRectangle.Contains(PanelChrono.PointToClient(Control.MousePosition)) Then Exit Sub
        TimerBtChrono.Enabled = False
        _BtChrono_0.Visible = False
        _BtChrono_1.Visible = False
        _BtChrono_2.Visible = False
    End Sub

    ''' <summary>The structured history changed: it is saved with the consultation (as on the prescription).</summary>
    Private Sub AnteStruct1_SauvegarderAntecedentNS(ByVal Sender As Object, ByVal e As EventArgs) Handles AnteStruct1.SauvegarderAntecedentNS
        BTenregistrer.Enabled = True
        Btannuler.Enabled = True
        l_savetextante = True
    End Sub

    ' The titles of the left-hand panels open them as their buttons do.
    Private Sub Panel3D1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D1.Click
        Bt_consult_Click(Bt_consult, EventArgs.Empty)
    End Sub

    Private Sub Panel3D3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D3.Click
        Bt_flash_Click(Bt_flash, EventArgs.Empty)
    End Sub

    Private Sub Panel3D4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Panel3D4.Click
        Bt_ante_Click(Bt_ante, EventArgs.Empty)
    End Sub

End Class
