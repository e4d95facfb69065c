Option Strict Off
Option Explicit On

''' <summary>The civilities and titles lists of the colleagues screen, as the base has them when they open.</summary>
Partial Friend Class Formconf
    Inherits System.Windows.Forms.Form

    Private Sub Combo2_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Combo2.DropDown
        loadcombocivi()
    End Sub

    Private Sub Combo3_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Combo3.DropDown
        loadcombotitre()
    End Sub

End Class
