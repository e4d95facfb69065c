' Members of TVS_Form3 that its code uses.
Partial Friend Class TVS_Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>Packs of the product being listed.</summary>
    Private listepackslp1 As VidalAPI.Domain.PackList

End Class
