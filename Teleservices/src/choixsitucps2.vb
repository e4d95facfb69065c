' Lists each situation as one line of List1, taking them from situcps, or from situcps2 and
' bloc1cps2 when situcps is Nothing, and returns the one the user picks. Confirming with Command1
' or by double-click runs estSpecialiteValide on the entry's field 13 together with
' pourRemplacant. Only when that check passes are situec2 and numSituation set to the 1-based
' situation number and valide set to True before the form closes. Command2 closes with valide
' still False, so the caller should test valide before it reads numSituation.
Imports System.Windows.Forms

Public Class choixsitucps2
    Public pourRemplacant As Boolean
    Public valide As Boolean = False
    Public situcps() As structures_publiques_cartevitale.SSVBloc
    Public bloc1cps As structures_publiques_cartevitale.SSVBloc
    Public numSituation As Short
    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click
        ' List index 0 holds situation 1, hence the +1. The array tested is the same one Load used
        ' to fill the list. If the check fails, the dialog stays open and nothing is recorded.
        If Not estSpecialiteValide(Val(If(situcps Is Nothing, situcps2(List1.SelectedIndex + 1).Fields(13), situcps(List1.SelectedIndex + 1).Fields(13))), pourRemplacant) Then
            Exit Sub
        End If

        Dim i As Short
        ' Processes pending window messages 5000 times before the choice is stored and the form
        ' closes.
        For i = 1 To 5000
            System.Windows.Forms.Application.DoEvents()
        Next i
        ' Example: selecting the third line gives SelectedIndex 2, which is stored as situation 3.
        situec2 = List1.SelectedIndex + 1
        numSituation = List1.SelectedIndex + 1
        valide = True
        Me.Close()
    End Sub

    Private Sub Command2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command2.Click
        Me.Close()
    End Sub

    Private Sub Command3_Click()
        Me.Close()
        ecccps = 0
        numSituation = 0
        situec = 0
    End Sub


    Private Sub choixsitucps2_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Dim i As Integer = nbSituations
        ' The arrays are read from index 1 up to nbSituations, so the lines appear in the same
        ' order as the situations.
        For i = 1 To nbSituations
            If situcps Is Nothing Then
                Log("situcps nothing")
                List1.Items.Add(situcps2(i).Fields(5) & " " & situcps2(i).Fields(12) & " " & situcps2(i).Fields(8) & " " & bloc1cps2.Fields(5) & " " & situcps2(i).Fields(15))

            Else
                Log("situcps ok")
                Log(situcps(i).Fields(5) & " " & situcps(i).Fields(12) & " " & situcps(i).Fields(8) & " " & bloc1cps.Fields(5) & " " & situcps(i).Fields(15) & " - " & situcps(i).Fields(7))
                Log(situcps(i).Fields(13) & " " & situcps(i).Fields(14))
                List1.Items.Add(situcps(i).Fields(5) & " " & situcps(i).Fields(12) & " " & situcps(i).Fields(8) & " " & bloc1cps.Fields(5) & " " & situcps(i).Fields(15) & " - " & situcps(i).Fields(7))
            End If
        Next i

        ' Selects the first situation by default. This needs nbSituations to be at least 1,
        ' because setting index 0 on an empty ListBox throws.
        List1.SelectedIndex = 0
    End Sub

    Private Sub List1_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles List1.DoubleClick
        Command1_Click(Command1, New System.EventArgs())
    End Sub
End Class
