' Stand-in for TLSi_AssertionLibrary2.NFCReader and factory (TLSi_AssertionLibrary2.dll, which can't be had
' here): the PC/SC card and NFC readers (CPS card, Vitale card and the Vitale app). No reader is present
' here: the reader list is empty and no card or app is read.
Namespace TLSi_AssertionLibrary2

    Public Class NFCReader

        ''' <summary>Called with the token read from the Vitale app.</summary>
        Public Delegate Sub CallBack_LireVitaleAPCV(ByVal tokenVitale As String)

        Public lireVitaleAPCV As CallBack_LireVitaleAPCV = Nothing

        Public Sub New(ByVal parametre As Object)
        End Sub

        Public Function GetReadersList() As List(Of String)
            Return New List(Of String)
        End Function

        Public Function GetReaderSerial(ByVal lecteur As String) As String
            Return ""
        End Function
    End Class

End Namespace

' The library's factory stands at the root (callers name it without a namespace).
''' <summary>The shared card reader.</summary>
Public Class factory
    Public Shared cardReader As New TLSi_AssertionLibrary2.NFCReader(Nothing)
End Class
