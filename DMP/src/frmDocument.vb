''' <summary>
''' Form that holds a DMP document list; frmMajStatutDocument takes it as its owner.
''' </summary>
Public Class frmDocument
    Inherits System.Windows.Forms.Form
End Class
