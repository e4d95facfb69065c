' Stand-in for VidalAPI (the Vidal drug database's .NET API, which can't be had here): the product line
' hands out the database services by type. Here the database is empty: every search finds nothing.
Namespace VidalAPI

    Public Class ProductLine
        Private ReadOnly services As New Dictionary(Of Type, Object)

        ''' <summary>The service of type T on this product line's database.</summary>
        Public Function GetService(Of T As New)() As T
            Dim s As Object = Nothing
            If Not services.TryGetValue(GetType(T), s) Then
                s = New T()
                services(GetType(T)) = s
            End If
            Return CType(s, T)
        End Function
    End Class

End Namespace
