''' <summary>
''' Fills a list with the lines of the FisiDMP_Autorisation log. When the checkbox is ticked, only
''' lines containing the social security number from Form2 are shown. The list is rebuilt each time
''' the checkbox changes.
''' </summary>
Public Class FrmTraceDMPautorisation
    Private Sub LoadData()
        Me.ListBox1.Items.Clear()
        Dim numsecu As String = ""
        Dim ligne As String

        If Me.CheckBox1.Checked Then
            numsecu = Form2.secu.Text
            ' Spaces are removed so that a number typed with spaces still matches the log lines.
            numsecu = numsecu.Replace(" ", "")
        End If
        Dim path As String = Teleservices.structures_publiques_generalesVB.teleservices_dossier_patient.getBasePatientSoftwareDirectory() + "/TLSI/FisiDMP_Autorisation.log"
        ' If the log file is missing, the list stays empty.
        If System.IO.File.Exists(path) Then
            Dim lignes = System.IO.File.ReadAllLines(path)
            For Each ligne In lignes
                If Me.CheckBox1.Checked Then
                    ' When the filter is on but no number was entered, no lines are shown.
                    If numsecu <> "" Then
                        If ligne.Contains(numsecu) Then
                            Me.ListBox1.Items.Add(ligne)
                        End If
                    End If
                Else
                    Me.ListBox1.Items.Add(ligne)
                End If

            Next
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        LoadData()
    End Sub
End Class
