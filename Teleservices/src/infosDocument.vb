''' <summary>
''' Holds idPs, patient id, document date and title of one document.
''' </summary>
Public Class infosDocument
    Public idPs As Integer
    Public idPatient As Integer
    Public dateDocument As DateTime
    Public titre As String
End Class
