Option Strict Off
Option Explicit On

''' <summary>
''' Handlers of the consultation screen for the chronometer and the typed pathology texts.
''' </summary>
Partial Friend Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>The chronometer buttons show when the mouse is on its time.</summary>
    Private Sub LabelChrono_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles LabelChrono.MouseEnter
        _BtChrono_0.Visible = True
        _BtChrono_1.Visible = True
        _BtChrono_2.Visible = True
    End Sub

    ''' <summary>Start: the time goes on from the one shown.</summary>
    Private Sub _BtChrono_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _BtChrono_0.Click
        Dim l_duree As TimeSpan
        Dim l_secondes As Double = 0
        If TimeSpan.TryParse(LabelChrono.Text, l_duree) Then l_secondes = l_duree.TotalSeconds
        TimerChrono.Tag = System.Environment.TickCount - CInt(l_secondes * 1000)
        TimerChrono.Enabled = True
    End Sub

    ''' <summary>Stop: the time shown stays, and may be typed over (right click).</summary>
    Private Sub _BtChrono_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _BtChrono_1.Click
        TimerChrono.Enabled = False
    End Sub

    ''' <summary>Pause.</summary>
    Private Sub _BtChrono_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _BtChrono_2.Click
        TimerChrono.Enabled = False
    End Sub

    ' Typed pathology texts: choosing a text lists its sub-texts in Combosoustexte.
    Private Sub Comboconsultation_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Comboconsultation.DropDown
        vdowncombo = -1
        vkeycombo = -1
    End Sub

    Private Sub Comboconsultation_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Comboconsultation.SelectedIndexChanged
        If enresize Then Exit Sub
        majsousliste()
        ToolTip1.SetToolTip(Comboconsultation, Comboconsultation.Text)
        If vdowncombo Then
            vdowncombo = 0
            Combosoustexte.Focus()
        End If
    End Sub

    Private Sub Comboconsultation_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Comboconsultation.KeyDown
        If e.KeyCode = Keys.Enter Then
            majsousliste()
            Combosoustexte.Focus()
        End If
    End Sub

    Private Sub Comboconsultation_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Comboconsultation.KeyPress, Comboconsultype.KeyPress
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
    End Sub

    ''' <summary>The list of reasons may show only the visits of the reason chosen.</summary>
    Private Sub ComboChoixMotif_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboChoixMotif.SelectedIndexChanged
        If enresize Or ComboChoixMotif.SelectedIndex < 0 Then Exit Sub
        Dim l_motif As String = Trim(ComboChoixMotif.Text)
        For i As Integer = 0 To Combomotif.Items.Count - 1
            If Trim(Combomotif.Items(i).ToString()) = l_motif Then
                Combodate.SelectedIndex = CType(Combomotif.Items(i), ValueDescriptionPair).Value
                Exit For
            End If
        Next
    End Sub

    Private Sub ComboChoixMotif_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles ComboChoixMotif.DropDown
        ComboChoixMotif.Items.Clear()
        For Each l_item As Object In Combomotif.Items
            If Not ComboChoixMotif.Items.Contains(l_item.ToString()) Then ComboChoixMotif.Items.Add(l_item.ToString())
        Next
    End Sub

End Class
