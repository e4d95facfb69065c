' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString (Microsoft.VisualBasic.Compatibility.dll,
' which can't be had here): VB6's String * n, a string kept at n characters (padded with spaces, cut beyond n).
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class FixedLengthString
        Private ReadOnly longueur As Integer
        Private valeur As String

        Public Sub New(ByVal MaxChars As Integer)
            longueur = MaxChars
            valeur = New String(ChrW(0), MaxChars)
        End Sub

        Public Property Value() As String
            Get
                Return valeur
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                valeur = If(v.Length >= longueur, v.Substring(0, longueur), v.PadRight(longueur))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return valeur
        End Function
    End Class

End Namespace
