Imports Teleservices.ePrescriptionService
Imports Teleservices
Imports System.Runtime.CompilerServices

Partial Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    Public Delegate Sub chargerEPrescriptionFrmMethodeType(ByRef infoPrescription As INFOPRESCRIPTION_SE_ARCONSEPRESCR, ByRef INFOMODIFICATION() As INFOMODIFICATION_SE_ARCONSEPRESCR_INF_MODIF, ByRef INFOEXECUTION() As INFOEXECUTION_SE_ARCONSEPRESCR_INF_EXEC)

    Private Sub Comboordonnance_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Comboordonnance.KeyPress
        Dim cAscii As Short = Asc(e.KeyChar)
        If cAscii = 34 Then ' -> si c'est "
            cAscii = 39 ''remplace par '
        End If
        e.KeyChar = Chr(cAscii)
        If cAscii = 0 Then
            e.Handled = True
        End If

        If Char.IsControl(e.KeyChar) Then
            Exit Sub
        End If
        With Comboordonnance ' Get the ComboBox in a convenient variable

            ' Create a string combining the existing part of the Text
            ' (to the left of the selection) with the character that 
            ' was entered.
            Dim searchString As String = (.Text.Substring(0, .SelectionStart) & e.KeyChar)

            ' Attempt a "begins with" search.  Inform the ComboBox
            ' to consider this key presses as handled so that the 
            ' character is not automatically added by the control
            ' to the end of the search string.
            Dim index As Integer = .FindStringExact(searchString)
            If index = -1 Then
                index = .FindString(searchString)
            End If
            If index > -1 Then
                .SelectedIndex = index
                .SelectionStart = searchString.Length
                .SelectionLength = .Text.Length - .SelectionStart
                e.Handled = True
            End If
        End With
    End Sub
    Private Sub Comboexamen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Comboexamen.KeyPress
        Dim cAscii As Short = Asc(e.KeyChar)
        If cAscii = 34 Then ' -> si c'est "
            cAscii = 39 ''remplace par '
        End If
        e.KeyChar = Chr(cAscii)
        If cAscii = 0 Then
            e.Handled = True
        End If

        If Char.IsControl(e.KeyChar) Then
            Exit Sub
        End If
        With Comboexamen ' Get the ComboBox in a convenient variable

            ' Create a string combining the existing part of the Text
            ' (to the left of the selection) with the character that 
            ' was entered.
            Dim searchString As String = (.Text.Substring(0, .SelectionStart) & e.KeyChar)

            ' Attempt a "begins with" search.  Inform the ComboBox
            ' to consider this key presses as handled so that the 
            ' character is not automatically added by the control
            ' to the end of the search string.
            Dim index As Integer = .FindStringExact(searchString)
            If index = -1 Then
                index = .FindString(searchString)
            End If
            If index > -1 Then
                .SelectedIndex = index
                .SelectionStart = searchString.Length
                .SelectionLength = .Text.Length - .SelectionStart
                e.Handled = True
            End If
        End With
    End Sub
End Class

Public Class ListViewColumnSorter
    Implements System.Collections.IComparer

    Public ColumnToSort As Integer
    Private OrderOfSort As SortOrder

    Public Sub New()
        ColumnToSort = 0
        OrderOfSort = SortOrder.None
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim compareResult As Integer
        Dim listviewX As ListViewItem
        Dim listviewY As ListViewItem

        ' Cast the objects to be compared to ListViewItem objects
        listviewX = x
        listviewY = y

        ' Compare the two items
        Select Case ColumnToSort
            Case 1, 7
                compareResult = DateTime.Compare(listviewY.SubItems(ColumnToSort).Text, listviewX.SubItems(ColumnToSort).Text)
            Case Else
                compareResult = String.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)
        End Select

        ' Calculate correct return value based on object comparison
        If OrderOfSort = SortOrder.Ascending Then
            ' Ascending sort is selected, return normal result of compare operation
            Return compareResult
        ElseIf OrderOfSort = SortOrder.Descending Then
            ' Descending sort is selected, return negative result of compare operation
            Return (-compareResult)
        Else
            ' Return '0' to indicate they are equal
            Return 0
        End If
    End Function

    Public Property SortColumn() As Integer
        Set(ByVal Value As Integer)
            ColumnToSort = Value
        End Set
        Get
            Return ColumnToSort
        End Get
    End Property

    Public Property Order() As SortOrder
        Set(ByVal Value As SortOrder)
            OrderOfSort = Value
        End Set
        Get
            Return OrderOfSort
        End Get
    End Property
End Class
