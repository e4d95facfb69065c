Imports Xunit
Imports Teleservices

''' <summary>
''' The small JSON reader and writer used for the web services' answers.
''' </summary>
Public Class JsonTests

    <Fact>
    Public Sub ObjetJson_Lu()
        Dim d As Dictionary(Of String, String) = mJsonUtil.decodeJSON("{""nom"":""DUPONT"",""ville"":""Paris, 15e""}")
        Assert.Equal("DUPONT", d("nom"))
        Assert.Equal("Paris, 15e", d("ville"))
    End Sub

    <Fact>
    Public Sub ObjetJson_Ecrit_ObjetsImbriquesSansGuillemets()
        Dim d As New Dictionary(Of String, String) From {{"nom", "DUPONT"}, {"adresse", "{""cp"":""75015""}"}}
        Assert.Equal("{ ""nom"":""DUPONT"",""adresse"":{""cp"":""75015""} }", mJsonUtil.encodeJSONListe(d))
    End Sub

    <Fact>
    Public Sub ListeJson_UnDictionnaireParObjet()
        Dim l = mJsonUtil.decodeJSONListe("[{""id"":""1"",""nom"":""A""},{""id"":""2"",""nom"":""B""}]")
        Assert.Equal(2, l.Count)
        Assert.Equal("1", l(0)("id"))
        Assert.Equal("B", l(1)("nom"))
    End Sub

End Class
