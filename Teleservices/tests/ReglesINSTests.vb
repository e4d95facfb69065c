Imports Xunit
Imports Teleservices

''' <summary>
''' The identity rules the INS teleservice rests on: the NIR key, the matching of a first name
''' with the list of first names, the completion of a partly unknown birth date, the name pattern.
''' </summary>
Public Class ReglesINSTests

    <Fact>
    Public Sub CleDuNir_CalculeeEtControlee()
        Assert.Equal("65", fonctionsCommunes.getCleNir("1850712345678"))
        ' Corsica: 2A counts as 19 for the key.
        Assert.Equal("70", fonctionsCommunes.getCleNir("185072A345678"))
        Assert.True(fonctionsCommunes.isNirEtCleValide("1850712345678", "65"))
        Assert.False(fonctionsCommunes.isNirEtCleValide("1850712345678", "64"))
        Assert.False(fonctionsCommunes.isNirEtCleValide("1850712345678", "6"))
        Assert.Equal("", fonctionsCommunes.getCleNir("18507X2345678"))
    End Sub

    <Fact>
    Public Sub PremierPrenom_ReconnuEnTeteDeListe()
        Assert.True(INSservice.Prenom1Ok("JEAN-PIERRE", "JEAN PIERRE PAUL"))
        Assert.True(INSservice.Prenom1Ok("jean", "JEAN PIERRE"))
        Assert.False(INSservice.Prenom1Ok("PIERRE", "JEAN PIERRE PAUL"))
    End Sub

    <Fact>
    Public Sub DateDeNaissance_PartiesInconnuesCompletees()
        Assert.Equal("1980-01-15", INSservice.checkDate("1980-00-15"))
        Assert.Equal("1980-06-01", INSservice.checkDate("1980-06-00"))
        Assert.Equal("1980-06-15", INSservice.checkDate("1980-06-15"))
    End Sub

    <Fact>
    Public Sub NomDeNaissance_MotifDesNomsINS()
        Assert.Equal("D'ARC-DUPONT", INSservice.regexNom.Match("D'ARC-DUPONT").Value)
        Assert.Equal("DE LA TOUR", INSservice.regexNom.Match("DE LA TOUR").Value)
        Assert.NotEqual("Dupont", INSservice.regexNom.Match("Dupont").Value)
    End Sub

End Class
