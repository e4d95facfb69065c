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

    ' Square brackets and curly braces inside a text value are kept in it, and the record is not cut there.
    <Fact>
    Public Sub ListeJson_CrochetsEtAccoladesDansUneValeur_Gardes()
        Dim l = mJsonUtil.decodeJSONListe("[{""id"":""te1"",""title"":""[URGENT] Lésion {bras droit}""},{""id"":""te2"",""title"":""Suivi""}]")
        Assert.Equal(2, l.Count)
        Assert.Equal("[URGENT] Lésion {bras droit}", l(0)("title"))
        Assert.Equal("te2", l(1)("id"))
    End Sub

    ' A list written on several lines (a web service's pretty output) gives one dictionary per object and no
    ' empty one for the line break before its closing bracket.
    <Fact>
    Public Sub ListeJson_SurPlusieursLignes_UnDictionnaireParObjet()
        Dim l = mJsonUtil.decodeJSONListe("[" & vbLf & "  {" & vbLf & "    ""id"": ""1""" & vbLf & "  }," & vbLf & "  {" & vbLf & "    ""id"": ""2""" & vbLf & "  }" & vbLf & "]")
        Assert.Equal(2, l.Count)
        Assert.Equal("2", l(1)("id"))
    End Sub

    ' An answer written with spaces after the colons and commas (as a web service's pretty output is) is read
    ' with its plain keys and values; a text value with a comma keeps it.
    <Fact>
    Public Sub ObjetJson_AvecEspaces_Lu()
        Dim d As Dictionary(Of String, String) = mJsonUtil.decodeJSON("{ ""summary"": ""Patient stable, revu"", ""id"": 12 }")
        Assert.Equal("Patient stable, revu", d("summary"))
        Assert.Equal("12", d("id"))
        Dim l = mJsonUtil.decodeJSONListe("[{""id"": ""1""}, {""id"": ""2""}]")
        Assert.Equal("2", l(1)("id"))
    End Sub

    ' A text value holding double quotes is written escaped, so the object stays valid JSON.
    <Fact>
    Public Sub ObjetJson_Ecrit_GuillemetsEchappes()
        Dim d As New Dictionary(Of String, String) From {{"transcript", "il dit ""oui"""}}
        Assert.Equal("{ ""transcript"":""il dit \""oui\"""" }", mJsonUtil.encodeJSONListe(d))
    End Sub

End Class
