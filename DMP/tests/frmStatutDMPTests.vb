Imports DMPLibrary.ServicesDMP
Imports Xunit

''' <summary>
''' frmStatutDMP shows the patient's DMP status, authorisation and treating-doctor consent.
''' </summary>
Public Class frmStatutDMPTests

    ''' <summary>
    ''' Find searches the whole control tree and the first match is taken, so a wrong control name
    ''' throws IndexOutOfRangeException on the empty array.
    ''' </summary>
    Private Shared Function texte(frm As Form, nom As String) As String
        Return frm.Controls.Find(nom, True)(0).Text
    End Function

    <Fact>
    Public Sub SansDMPAutorise_AutorisationSansObjet()
        Using frm As New frmStatutDMP
            frm.infosdmp.statutDMP = tStatutDMP.dmpNonCree
            ' infosdmp is filled before Show, and the labels are read only after it.
            frm.Show()
            Assert.Equal(CreationPatient.getTextFromStatut(tStatutDMP.dmpNonCree), texte(frm, "lblStatut"))
            Assert.Equal("Sans Objet", texte(frm, "lblAutorisation"))
            Assert.Equal("Non", texte(frm, "lblMedecin"))
        End Using
    End Sub

    <Fact>
    Public Sub DMPAutoriseAvecMedecinTraitant()
        Using frm As New frmStatutDMP
            frm.infosdmp.statutDMP = tStatutDMP.dmpAutorise
            frm.infosdmp.statutAutorisation = tStatutAutorisation.en_vigueur
            ' Setting this flag is what turns lblMedecin to "Oui", against "Non" in the test
            ' above.
            frm.infosdmp.autorisationMedecinTraitant = True
            frm.Show()
            Assert.Equal("Oui", texte(frm, "lblMedecin"))
            Assert.Equal(CreationPatient.getAutorisationText(tStatutAutorisation.en_vigueur), texte(frm, "lblAutorisation"))
        End Using
    End Sub
End Class
