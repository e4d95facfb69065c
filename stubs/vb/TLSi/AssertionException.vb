' Stand-in for TLSi_AssertionLibrary.AssertionException (TLSi_AssertionLibrary.dll, the teleservice assertion
' library, which can't be had here): the error its services throw. Its text is its message alone, which
' callers compare (ex.ToString() = "Slot CPS invalide").
Namespace TLSi_AssertionLibrary

    Public Class AssertionException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Overrides Function ToString() As String
            Return Message
        End Function
    End Class

End Namespace
