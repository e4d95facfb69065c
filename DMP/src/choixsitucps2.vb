' Shows the situations in situcps and records the one the user picks in numSituation. The caller
' fills situcps before showing the form and reads numSituation after it closes. Command1 or a
' double-click stores the selected index, and Command2 closes without changing it.
Imports Vitale_declaration

Friend Class choixsitucps2
	Inherits System.Windows.Forms.Form
    Public situcps As System.Collections.Generic.List(Of SSVBloc)
    Public numSituation As Short
	Private Sub choixsitucps2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Object

		For i = 0 To situcps.Count - 1

			' Each line joins fields 5, 12, 8, 7 and 15 of one bloc, so list index i matches
			' situcps(i) and the selected index can serve as the situation number.
			List1.Items.Add(situcps(i).Fields(5) & " " & situcps(i).Fields(12) & " " & situcps(i).Fields(8) & " " & situcps(i).Fields(7) & " " & situcps(i).Fields(15))

		Next i
		' Preselects the first line, so situcps must hold at least one bloc or setting index 0
		' throws.
		List1.SelectedIndex = 0
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        numSituation = CShort(List1.SelectedIndex)
        Me.Close()
    End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub

	Private Sub Command3_Click()
		Me.Close()
		numSituation = 0
    End Sub

    ''' <summary>
    ''' Calls Command1's handler so that a double-click confirms the line the same way Command1
    ''' does.
    ''' </summary>
    Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick
        Command1_Click(Command1, New System.EventArgs())
    End Sub
End Class
