Option Strict Off
Option Explicit On
Imports System.IO

''' <summary>
''' Further handlers of the letters screen: the models list, the new-letter choice, direct
''' printing, the letter search and the addressee fields.
''' </summary>
Partial Friend Class Form7cou
    Inherits System.Windows.Forms.Form

    ''' <summary>A double click on a model makes the new letter from it.</summary>
    Private Sub Grid2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Grid2.DoubleClick
        If Grid2.SelectedItems.Count = 0 Then Exit Sub
        newmodcourrier(Trim(Grid2.SelectedItems(0).SubItems(1).Text))
    End Sub

    ''' <summary>Shows or hides the list of models.</summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim l_voir As Boolean = Not Grid2.Visible
        ' Read again when shown: models may have been added since the screen opened.
        If l_voir Then loadmodeles()
        Grid2.Visible = l_voir
    End Sub

    ''' <summary>Prints the letter chosen with its program, without opening it.</summary>
    Private Sub Btdirectprint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btdirectprint.Click
        If Combocourrier.SelectedItems.Count = 0 Then Exit Sub
        Dim l_file As String = Combocourrier.SelectedItems(0).SubItems(1).Text
        If Not File.Exists(l_file) Then Exit Sub
        direct_print("", l_file)
    End Sub

    Private Sub Combocourrier_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Combocourrier.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter : BTvisuancien_Click(BTvisuancien, EventArgs.Empty)
            Case Keys.Delete : BTsupprimer_Click(BTsupprimer, EventArgs.Empty)
        End Select
    End Sub

    Private Sub btsupcourt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btsupcourt.Click
        Text1.Text = ""
    End Sub

    ''' <summary>Enter in the addressee list or on an addressee chooses it.</summary>
    Private Sub combomedtrait_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles combomedtrait.DoubleClick
        If combomedtrait.SelectedItems.Count = 0 Then Exit Sub
        If Grid2.Visible And Grid2.SelectedItems.Count > 0 Then newmodcourrier(Trim(Grid2.SelectedItems(0).SubItems(1).Text))
    End Sub

    ''' <summary>Double quotes typed in the address fields become single ones (SQL text).</summary>
    Private Sub champ_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text4.KeyPress, Text5.KeyPress, Text6.KeyPress, Text7.KeyPress, Text9.KeyPress, Combo1.KeyPress, Combo2.KeyPress, text8.KeyPress, Combotextcourrier.KeyPress, Comboinfos.KeyPress
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
    End Sub

    ''' <summary>The town list follows the postcode typed.</summary>
    Private Sub text8_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles text8.DropDown
        CP_VILLE.rechercher_ville(Text7, text8, varpathcdb)
    End Sub

    Private Sub Text7_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Text7.Leave
        If Len(Text7.Text) = 5 Then CP_VILLE.rechercher_ville(Text7, text8, varpathcdb)
    End Sub

End Class
