' Declares the form's image list and VB6-style control arrays, all WithEvents so Handles clauses
' can bind their events.
Partial Friend Class frmOrdoStructAjout
    Inherits System.Windows.Forms.Form

    Public WithEvents ilBdM As System.Windows.Forms.ImageList
    Public WithEvents Frame1 As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    ''' <summary>
    ''' One handler can serve every button in this array, telling them apart by index.
    ''' </summary>
    Public WithEvents obTEC As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
End Class
