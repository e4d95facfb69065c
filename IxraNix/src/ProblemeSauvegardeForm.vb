' Lets the user redirect a backup to another drive, keeping the folder and file part of the
' save_path the caller set before showing the form. drives() is rebuilt alongside the combo box
' items, so a selected index maps to a bare drive root. On OK the chosen root replaces the
' original one, "/F " is prefixed when useCompressedFormat is set, and the result is either
' written to the INI options or flagged through custom_path. ProgressBarPercent paints a
' percentage computed from the mAssistantMaj totals over a progress bar.
Imports System.IO

Public Class ProblemeSauvegardeForm
    Public form_validated As Boolean
    Public useCompressedFormat As Boolean
    Public custom_path As Boolean
    Public save_path As String
    Public drives() As String

    Private Sub ProblemeSauvegardeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        form_validated = False
        custom_path = False

        Dim root As String = Path.GetPathRoot(save_path)
        UniteLbl.Text = root

        maj_lecteurs()
    End Sub

    Private Sub maj_lecteurs()
        SupportsSauvegardeCb.Items.Clear()
        ' Cleared together with the combo items so that entry i of drives always matches item i of
        ' the list.
        drives = Nothing
        For Each drive As DriveInfo In My.Computer.FileSystem.Drives
            If drive.DriveType = DriveType.CDRom Then
                '//rightly, cd drives must not be added, at least in this case
            ElseIf drive.DriveType = DriveType.Removable Or LecteursLocauxCb.Checked Then
                ' Removable drives are listed, and other non-CD drives only when LecteursLocauxCb
                ' is checked.
                Dim drive_candidate_string As String = drive.Name
                If drives Is Nothing Then
                    ReDim drives(0)
                Else
                    ' Grows the array by one: with 2 entries the upper bound becomes 2, and the
                    ' new name goes into slot 2.
                    ReDim Preserve drives(drives.Length)
                End If
                drives(drives.Length - 1) = drive_candidate_string
                ' IsReady is tested first because reading VolumeLabel on a drive that isn't ready
                ' throws. The label only decorates the displayed text, while drives keeps names
                ' like "E:\".
                If drive.IsReady AndAlso drive.VolumeLabel.Length > 0 Then
                    drive_candidate_string = drive_candidate_string & " " & "(" & drive.VolumeLabel & ")"
                End If
                SupportsSauvegardeCb.Items.Add(drive_candidate_string)
            End If
        Next
        ' With no drives, SelectedIndex stays -1 and OK closes without validating.
        If SupportsSauvegardeCb.Items.Count > 0 Then
            SupportsSauvegardeCb.SelectedIndex = 0
        End If
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        maj_lecteurs()
    End Sub

    Private Function get_current_backup_option() As String
        ' Missing keys read as 0, so "backupfile" is used only when neither compression option is
        ' enabled.
        If (DeclareCS32.GetPrivateProfileInt("options", "compressionbackup", 0, Filenameini) = 0 And DeclareCS32.GetPrivateProfileInt("options", "compressionzip", 0, Filenameini) = 0) Then
            Return "backupfile"
        Else
            Return "compressionbackupfile"
        End If
    End Function

    Public Function get_Current_Backup_File() As String
        ' This function uses the INI File API calls.
        Dim TempStorer As String = Space(255)
        Dim length As Integer
        Dim value As String = ""
        Dim cancel As Boolean

        ' The return value is the number of characters copied into the buffer. A missing key
        ' yields 0 and an empty result.
        length = GetPrivateProfileString("options", get_current_backup_option(), "", TempStorer, 255, Filenameini)

        cancel = False

        If (length > 0) Then
            value = Strings.Left(TempStorer, length)
            value = Trim$(value)
        End If

        Return value
    End Function

    ''' <summary>
    ''' Writes to the same key that get_Current_Backup_File reads.
    ''' </summary>
    Public Sub set_Current_Backup_File(ByVal backup_file As String)
        ' This procedure uses the INI File API calls.
        WritePrivateProfileString("options", get_current_backup_option(), backup_file, Filenameini)

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If SupportsSauvegardeCb.SelectedIndex >= 0 Then
            form_validated = True
            Dim root As String = Path.GetPathRoot(save_path)
            ' Example: "C:\Sauv\a.bak" has root "C:\" of length 3, so Mid from 4 gives
            ' "Sauv\a.bak". With drive "E:\" and compression, this becomes "/F E:\Sauv\a.bak".
            Dim save_path_withoutroot As String = Mid(save_path, root.Length + 1, save_path.Length - root.Length)
            Dim compressed_format_option As String = ""
            If useCompressedFormat Then
                compressed_format_option = "/F "
            End If
            save_path = compressed_format_option & drives(SupportsSauvegardeCb.SelectedIndex) & save_path_withoutroot
            ' Persists the new path when checked. Otherwise custom_path tells the caller to read
            ' save_path.
            If SaveDriveCb.Checked Then
                set_Current_Backup_File(save_path)
            Else
                custom_path = True
            End If
        End If
        ' Closes on both paths, and the caller tells them apart through form_validated.
        Me.Close()
    End Sub

    Private Sub LecteursLocauxCb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LecteursLocauxCb.CheckedChanged
        If LecteursLocauxCb.Checked Then
            MessageBox.Show("attention, il est déconseillé d'effectuer une sauvegarde sur un dossier local", "")
        End If
        maj_lecteurs()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
End Class


Public Class ProgressBarPercent
    Inherits ProgressBar
    Private Const WmPaint As Integer = &HF

    Protected Overrides Sub WndProc(ByRef e As System.Windows.Forms.Message)
        ' The text is drawn only when the total is non-zero, which avoids dividing by zero.
        If e.Msg = WmPaint And mAssistantMaj.tailleMajTot <> 0 Then
            Using gr As Graphics = Graphics.FromHwnd(Handle)
                gr.Clear(BackColor)
                ' The background is cleared and the bar painted before the text, so the text stays
                ' on top.
                MyBase.WndProc(e)
                ' Example: etatMajTot 250 of tailleMajTot 1000 gives 25, shown as "25%".
                Dim texte As Object = CInt(mAssistantMaj.etatMajTot * 100 / mAssistantMaj.tailleMajTot).ToString
                ' Value converts to Boolean, so nothing is drawn while the bar is at 0.
                If Value Then
                    ' Centred by subtracting half the measured text width and height from the
                    ' control's midpoint.
                    gr.DrawString(texte + "%", SystemFonts.DefaultFont, Brushes.Black, New PointF(Width / 2 - (gr.MeasureString(texte + "%", SystemFonts.DefaultFont).Width / 2.0F), Height / 2 - (gr.MeasureString(texte + "%", SystemFonts.DefaultFont).Height / 2.0F)))
                End If
            End Using
        Else
            MyBase.WndProc(e)
        End If
    End Sub
End Class
