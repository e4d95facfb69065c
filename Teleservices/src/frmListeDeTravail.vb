''' <summary>
''' Form class with no members, fields or event handlers of its own.
''' </summary>
Public Class frmListeDeTravail

End Class
