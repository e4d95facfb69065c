Imports Xunit
Imports Teleservices

''' <summary>
''' Reading the patient of a received document: the CDA birth date, and the name, first name and
''' birth date written in a message subject.
''' </summary>
Public Class OutilsCDATests

    <Fact>
    Public Sub DateDeNaissanceCDA_EnJourMoisAnnee()
        Assert.Equal("12/03/1985", OutilsCDA.formatDateDeNaissanceCDA("19850312"))
    End Sub

    <Fact>
    Public Sub PatientDuSujet_NomPrenomDate()
        Dim entete() As String = {"", "", "Biologie MARTIN Marie 19850312"}
        Dim ind As Structures_publiques_services.INDIVIDU_INS = OutilsCDA.getInformationsPatientStandard(entete)
        Assert.Equal("MARTIN", ind.nom_naissance)
        Assert.Equal("Marie", ind.prenom)
        Assert.Equal("12/03/1985", ind.DateNaissance)
    End Sub

    <Fact>
    Public Sub PatientDuSujet_SeulementLaDate()
        Dim entete() As String = {"", "", "19850312"}
        Dim ind As Structures_publiques_services.INDIVIDU_INS = OutilsCDA.getInformationsPatientStandard(entete)
        Assert.Equal("", ind.nom_naissance)
        Assert.Equal("", ind.prenom)
        Assert.Equal("12/03/1985", ind.DateNaissance)
    End Sub

End Class
