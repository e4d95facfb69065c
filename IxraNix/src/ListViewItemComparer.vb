Option Strict Off
Option Explicit On

''' <summary>
''' Sorts a list on one column, ascending or descending: dates as dates, numbers as numbers,
''' other texts without case.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private ReadOnly colonne As Integer
    Private ReadOnly ordre As SortOrder

    Public Sub New(ByVal l_colonne As Integer, ByVal l_ordre As SortOrder)
        colonne = l_colonne
        ordre = l_ordre
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = texte(x)
        Dim b As String = texte(y)
        Dim r As Integer
        ' Dates are tried first, then numbers, and text only when the pair fails both tests; a
        ' date against a non-date therefore falls through to the number or text test. As numbers
        ' "9" sorts before "10", whereas as text "10" would come first.
        If IsDate(a) AndAlso IsDate(b) Then
            r = Date.Compare(CDate(a), CDate(b))
        ElseIf IsNumeric(a) AndAlso IsNumeric(b) Then
            r = CDbl(a).CompareTo(CDbl(b))
        Else
            r = String.Compare(a, b, StringComparison.CurrentCultureIgnoreCase)
        End If
        ' Descending order just negates the ascending result.
        Return If(ordre = SortOrder.Descending, -r, r)
    End Function

    Private Function texte(ByVal o As Object) As String
        Dim it As ListViewItem = TryCast(o, ListViewItem)
        ' A missing column, or an object that is not a list item, gives "", which is compared as
        ' text.
        If it Is Nothing OrElse colonne >= it.SubItems.Count Then Return ""
        Return it.SubItems(colonne).Text
    End Function

End Class
