''' <summary>
''' Browses the levels of the parameter table ntable (rows linked by identpere) through
''' parniveauinfparam and parniveausupparam.
''' </summary>
Public Class frmparam
    ''' <summary>
    ''' ident of the row shown at each position of List1, as the VB6 ItemData did.
    ''' </summary>
    Public list1ItemData As New Dictionary(Of Integer, Integer)

    Private Sub List1_DoubleClick(sender As Object, e As EventArgs) Handles List1.DoubleClick, btNiveauInf.Click
        parniveauinfparam(Me)
    End Sub

    Private Sub btNiveauSup_Click(sender As Object, e As EventArgs) Handles btNiveauSup.Click
        parniveausupparam(Me)
    End Sub

    Private Sub btFermer_Click(sender As Object, e As EventArgs) Handles btFermer.Click
        Close()
    End Sub
End Class
