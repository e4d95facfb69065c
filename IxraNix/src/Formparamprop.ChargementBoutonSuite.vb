' Fills a ten-row grid on this parameters form from the "btsuite" section of the INI file named by
' Filenameini. Each row is one screen, and each setting is a short code string. Four flag columns
' are marked "X" or "-". A fifth column shows the List1 entry picked by a two-digit index. List1
' must already hold its items before loadbtsuite runs, because the index is resolved against it at
' load time.
Option Strict Off
Option Explicit On
Partial Friend Class Formparamprop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one setting per screen and sets that row's label and five cells. It only writes "X"
    ''' for a "1" flag, so a "0" leaves whatever text the cell already had.
    ''' </summary>
    Public Sub loadbtsuite()
        ' Any failure skips only the failing statement and the loop goes on. For example, if the
        ' index is not numeric or is past the end of List1, that Tnext cell keeps its earlier
        ' text.
        On Error Resume Next
        Dim j As Object
        Dim result As String
        Dim i As Object
        Dim taille1 As Integer
        ' i is the zero-based screen row, 0 to 9, and it picks which labelled set of controls gets
        ' updated.
        For i = 0 To 9
            ' The API writes into a caller-supplied buffer, so the string is pre-filled with
            ' spaces to give it room. Only 250 of the 255 characters are offered as the size.
            result = Space(255)
            ' Str adds a leading space to positive numbers, so the key read is "ecran 1" through
            ' "ecran 10". A missing key yields "010000", which means close only, with List1 index
            ' 0.
            taille1 = DeclareCS32.GetPrivateProfileString("btsuite", "ecran" & Str(i + 1), "010000", result, 250, Filenameini)
            ' GetPrivateProfileString returns the number of characters copied, so cutting to that
            ' length drops the leftover padding spaces.
            result = Microsoft.VisualBasic.Left(result, taille1)
            ' Setting positions: character 1 is save, 2 is close, 3 is view, 4 is direct, and
            ' characters 5 and 6 are the index into List1. For example, "110112" gives save X,
            ' close X, direct X and List1.Items(12).
            For j = 0 To 4
                ' Each screen supports a different subset of columns. A column that does not apply
                ' is always shown as "-" whatever its flag says.
                Select Case i
                    Case 0
                        ' Only the first row takes its caption from FlashScreen.ChargerRessource.
                        ' The other rows use fixed text.
                        _Label12_0.Text = FlashScreen.ChargerRessource(328, "", "", "", "", "")
                        Select Case j
                            Case 0
                                ' In the first row only save reads its flag. Close, view and
                                ' direct are fixed to "-".
                                If Mid(result, j + 1, 1) = "1" Then Tsave0.Text = "X"
                            Case 1
                                Tclose0.Text = "-"
                            Case 2
                                Tvisu0.Text = "-"
                            Case 3
                                Tdirect0.Text = "-"
                            Case 4
                                ' Mid reads two characters starting at position 5, so a
                                ' one-character tail such as "01001" still converts and gives
                                ' index 1.
                                Tnext0.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 1
                        _Label12_1.Text = "Consultation"
                        Select Case j
                            Case 0
                                ' This row reads save and close, while view and direct are fixed
                                ' to "-".
                                If Mid(result, j + 1, 1) = "1" Then Tsave1.Text = "X"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose1.Text = "X"
                            Case 2
                                Tvisu1.Text = "-"
                            Case 3
                                Tdirect1.Text = "-"
                            Case 4
                                Tnext1.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 2
                        _Label12_2.Text = "Biologie"
                        Select Case j
                            Case 0
                                If Mid(result, j + 1, 1) = "1" Then Tsave2.Text = "X"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose2.Text = "X"
                            Case 2
                                If Mid(result, j + 1, 1) = "1" Then Tvisu2.Text = "X"
                            Case 3
                                Tdirect2.Text = "-"
                            Case 4
                                Tnext2.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 3
                        _Label12_3.Text = "Ordonnance"
                        Select Case j
                            Case 0
                                If Mid(result, j + 1, 1) = "1" Then Tsave3.Text = "X"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose3.Text = "X"
                            Case 2
                                If Mid(result, j + 1, 1) = "1" Then Tvisu3.Text = "X"
                            Case 3
                                ' This row and the next one are the only rows where all four flags
                                ' come from the setting string.
                                If Mid(result, j + 1, 1) = "1" Then Tdirect3.Text = "X"
                            Case 4
                                Tnext3.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 4
                        _Label12_4.Text = "Certificat"
                        Select Case j
                            Case 0
                                If Mid(result, j + 1, 1) = "1" Then Tsave4.Text = "X"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose4.Text = "X"
                            Case 2
                                If Mid(result, j + 1, 1) = "1" Then Tvisu4.Text = "X"
                            Case 3
                                If Mid(result, j + 1, 1) = "1" Then Tdirect4.Text = "X"
                            Case 4
                                Tnext4.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 5
                        _Label12_5.Text = "Courrier"
                        Select Case j
                            Case 0
                                ' Rows 5, 6, 7 and 9 never read the save flag, so their first
                                ' character is ignored.
                                Tsave5.Text = "-"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose5.Text = "X"
                            Case 2
                                If Mid(result, j + 1, 1) = "1" Then Tvisu5.Text = "X"
                            Case 3
                                If Mid(result, j + 1, 1) = "1" Then Tdirect5.Text = "X"
                            Case 4
                                Tnext5.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 6
                        _Label12_6.Text = "C.R.O"
                        Select Case j
                            Case 0
                                Tsave6.Text = "-"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose6.Text = "X"
                            Case 2
                                If Mid(result, j + 1, 1) = "1" Then Tvisu6.Text = "X"
                            Case 3
                                If Mid(result, j + 1, 1) = "1" Then Tdirect6.Text = "X"
                            Case 4
                                Tnext6.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 7
                        _Label12_7.Text = "Correspondance"
                        Select Case j
                            Case 0
                                Tsave7.Text = "-"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose7.Text = "X"
                            Case 2
                                If Mid(result, j + 1, 1) = "1" Then Tvisu7.Text = "X"
                            Case 3
                                ' This row reads only close and view. Save and direct are both
                                ' fixed to "-".
                                Tdirect7.Text = "-"
                            Case 4
                                Tnext7.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 8
                        _Label12_8.Text = "Comptabilisation"
                        Select Case j
                            Case 0
                                If Mid(result, j + 1, 1) = "1" Then Tsave8.Text = "X"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose8.Text = "X"
                            Case 2
                                ' This row reads save and close. View and direct do not apply
                                ' here.
                                Tvisu8.Text = "-"
                            Case 3
                                Tdirect8.Text = "-"
                            Case 4
                                Tnext8.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                    Case 9
                        _Label12_9.Text = "Fiche flash"
                        Select Case j
                            Case 0
                                Tsave9.Text = "-"
                            Case 1
                                If Mid(result, j + 1, 1) = "1" Then Tclose9.Text = "X"
                            Case 2
                                If Mid(result, j + 1, 1) = "1" Then Tvisu9.Text = "X"
                            Case 3
                                If Mid(result, j + 1, 1) = "1" Then Tdirect9.Text = "X"
                            Case 4
                                ' This is the last row. Its index is resolved the same way as the
                                ' others, so a bad value leaves Tnext9 unchanged rather than
                                ' stopping the load.
                                Tnext9.Text = List1.Items(CInt(Mid(result, j + 1, 2))).ToString
                        End Select
                End Select
            Next j
        Next i
    End Sub
End Class
