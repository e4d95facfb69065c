Option Strict Off
Option Explicit On

''' <summary>
''' The prescription and dosage lists of the exams screen behave as their twins of the prescription
''' screen (Form4ord): opened, the list takes the width of its label (the dosage assistant button
''' hides); left, they come back; a double quote typed becomes a single quote; a key typed marks the
''' list as used from the keyboard.
''' </summary>
Partial Friend Class Formexam
    Inherits System.Windows.Forms.Form

    Private Sub Comboordonnance_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles Comboordonnance.DropDown
        Comboordonnance.SelectedIndex = -1
        TLP_Combo_presc.ColumnStyles(1).Width = 1
        TLP_Combo_presc.ColumnStyles(2).Width = TLP_Combo_presc.Width - TLP_Combo_presc.ColumnStyles(0).Width
        vdowncombo = -1
        vkeycombo = -1
    End Sub

    Private Sub comboposologie_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles comboposologie.DropDown
        comboposologie.SelectedIndex = -1
        btposoassis.Visible = False
        TLP_Combo_Poso.ColumnStyles(1).Width = 1
        TLP_Combo_Poso.ColumnStyles(2).Width = TLP_Combo_Poso.Width - TLP_Combo_Poso.ColumnStyles(0).Width
        vdowncombo = -1
        vkeycombo = -1
    End Sub

    Private Sub Comboordonnance_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Comboordonnance.Leave
        TLP_Combo_presc.ColumnStyles(1).Width = 100
        TLP_Combo_presc.ColumnStyles(2).Width = 17
    End Sub

    Private Sub comboposologie_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles comboposologie.Leave
        btposoassis.Visible = True
        TLP_Combo_Poso.ColumnStyles(1).Width = 100
        TLP_Combo_Poso.ColumnStyles(2).Width = 17
    End Sub

    Private Sub Comboordonnance_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Comboordonnance.KeyPress
        If e.KeyChar = Chr(34) Then e.KeyChar = Chr(39)
    End Sub

    Private Sub Comboordonnance_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Comboordonnance.KeyUp
        vkeycombo = -1
    End Sub

    ''' <summary>The button beside the prescription list opens it, as its label does.</summary>
    Private Sub BTordo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTordo.Click
        Comboordonnance.Focus()
        Comboordonnance.DroppedDown = True
    End Sub

End Class
