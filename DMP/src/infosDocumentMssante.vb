' Holds a document's date and integer version as plain public fields.
Option Strict On
Option Explicit On

Public Class infosDocumentMssante
    Public dateDocument As DateTime
    Public version As Integer
End Class
