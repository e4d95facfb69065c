' Edits to the history filter boxes restart TimerHIS, so HIS_Afficher refreshes the history only
' after typing pauses for one timer interval, not on every keystroke.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports IxraNix.FISI.BDH
Imports System.Text.Encodings.Web
Imports System.Threading
Imports IxraNix.NWcommun

Partial Friend Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    Private Sub tbSelDateFin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbSelDateFin.TextChanged
        ' A non-empty text that is not a date turns red, while an empty box counts as valid.
        If tbSelDateFin.Text > "" And Not IsDate(tbSelDateFin.Text) Then
            tbSelDateFin.ForeColor = Color.Red
        Else
            tbSelDateFin.ForeColor = Color.Black

        End If
        ' An invalid date does not restart the countdown, so a half-typed date does not set off a
        ' new refresh.
        If tbSelDateFin.Text = "" Or IsDate(tbSelDateFin.Text) Then
            ' Turning the timer off and then on restarts its interval from zero.
            TimerHIS.Enabled = False
            TimerHIS.Enabled = True
        End If
    End Sub

    Private Sub tbSelMot_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tbSelMot.TextChanged
        TimerHIS.Enabled = False
        TimerHIS.Enabled = True
    End Sub
    Private Sub tbSelEffet_TextChanged(sender As Object, e As EventArgs) Handles tbSelEffet.TextChanged
        TimerHIS.Enabled = False
        TimerHIS.Enabled = True
    End Sub

    Private Sub cbSelPatho_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbSelPatho.TextChanged
        TimerHIS.Enabled = False
        TimerHIS.Enabled = True
    End Sub

    Private Sub TimerHIS_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerHIS.Tick
        Dim Remplir As Boolean
        Remplir = False
        ' Stopping the timer first makes each pause trigger a single refresh.
        TimerHIS.Enabled = False
        Cursor.Current = Cursors.WaitCursor
        Call HIS_Afficher(Remplir)
        Cursor.Current = Cursors.Default
    End Sub

End Class
