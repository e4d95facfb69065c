' Members of RechercheBaseMed that its code calls.
Partial Public Class RechercheBaseMed
    Inherits System.Windows.Forms.UserControl

    ''' <summary>Writes the patient's entries, as S_RechercheDictionnaire does.</summary>
    Private Sub EnregistrerDonneesPatient()
        S_RechercheDictionnaire.EcrireDonneesPatient(db, IdPatient, IdCategorie, m_Donnees)
    End Sub

End Class
