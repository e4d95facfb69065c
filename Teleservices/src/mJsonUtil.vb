Option Compare Text



''' <summary>
''' Hand-written JSON helpers for flat objects whose values are kept as strings, plus a list form
''' made of several such objects.
''' </summary>
Public Module mJsonUtil

    'On decode une liste de JSON
    'Retourne une liste de Dictionary
    Public Function decodeJSONListe(ByVal jsonString As String) As List(Of Dictionary(Of String, String))
        Dim listeJSON As New List(Of Dictionary(Of String, String))

        ' Brackets and "{" are removed outside quoted strings, so only "}" still marks where an
        ' object ends. For example, [{"a":"1"},{"b":"2"}] becomes "a":"1"},"b":"2"}.
        jsonString = remplacerHorsChaines(jsonString, "[]{", "")


        ' Each "}" outside a string becomes NUL, which acts as the split separator. The example
        ' splits into "a":"1", ,"b":"2" and an empty tail. Blank pieces are skipped, and the
        ' leading comma is trimmed off.
        Dim listeElementsSimples() As String = remplacerHorsChaines(jsonString, "}", vbNullChar).Split(CChar(vbNullChar))
        For i As Integer = 0 To listeElementsSimples.Length - 1
            If listeElementsSimples(i).Trim().Length > 0 Then
                Dim dic As Dictionary(Of String, String) = decodeJSON(listeElementsSimples(i).TrimStart(","c))

                listeJSON.Add(dic)
            End If
        Next
        Return listeJSON
    End Function

    'Cette fonction permet de transformer une chaine au format JSON en un  Dictionary(Of String, String) 
    Public Function decodeJSON(ByVal jsonString As String) As Dictionary(Of String, String)
        Dim monDictionary As New Dictionary(Of String, String)

        jsonString = remplacerHorsChaines(jsonString, "{}", "")

        ' A comma inside a quoted value also splits here, so ajoutedanslavaleur carries the value
        ' over into the next piece and a "," is put back.
        Dim listeElements() As String = jsonString.Split(","c)
        Dim cle As String = ""
        Dim valeur As String = ""
        Dim ajoutedanslavaleur As Boolean = False
        Dim separateurvu As Boolean = False

        For i As Integer = 0 To listeElements.Length - 1
            ' After splitting on quotes, even indexes lie outside quotes and are trimmed, while
            ' odd indexes are quoted text. decalage flips that parity for a piece that continues a
            ' value. For example, "a":"x,y" gives pieces "a":"x and y". The first piece sees ":"
            ' at j=2 with 2+2>=4, so the value is left open with "x". The second piece appends
            ' ",y" and closes it.
            Dim listeElementsSimples() As String = listeElements(i).Split(""""c)
            Dim decalage As Integer = If(ajoutedanslavaleur, 1, 0)
            If ajoutedanslavaleur Then
                valeur &= ","
                If listeElementsSimples.Length > 1 Then
                    ajoutedanslavaleur = False
                End If
            Else
                cle = ""
                valeur = ""
                separateurvu = False
                ajoutedanslavaleur = False
            End If

            For j As Integer = 0 To listeElementsSimples.Length - 1
                Dim morceau As String = listeElementsSimples(j)
                If (j + decalage) Mod 2 = 0 Then
                    morceau = morceau.Trim()
                End If
                If morceau.Length > 0 Then
                    If separateurvu Then
                        valeur &= morceau
                    Else
                        If morceau = ":" Then
                            separateurvu = True
                            If (j + 2) >= listeElementsSimples.Length Then
                                ajoutedanslavaleur = True
                            End If

                        Else
                            ' An unquoted value such as :12 arrives with the colon attached, so
                            ' the colon is cut off and the number is kept.
                            If CStr(morceau(0)) = ":" Then
                                separateurvu = True
                                valeur &= morceau.Substring(1).Trim()
                            Else
                                cle &= morceau
                            End If
                        End If
                    End If
                End If
            Next
            If Not ajoutedanslavaleur Then
                ' Dictionary.Add throws on a key that appears twice.
                monDictionary.Add(cle, valeur)
            End If
        Next
        Return monDictionary
    End Function

    'Cette fonction permet de transformer un dictionnaire de (String, String) en une chaine au format JSON
    Public Function encodeJSONListe(ByVal dic As Dictionary(Of String, String)) As String
        Dim LstJson As String = "{ "
        Dim first As Boolean = True
        For Each a As KeyValuePair(Of String, String) In dic
            If Not first Then
                LstJson &= ","
            End If
            LstJson &= """" & a.Key & """" & ":"
            ' A value wrapped in braces is inserted raw as a nested object. Any other value is
            ' quoted, with each " written as \".
            Dim estObjet As Boolean = Left(a.Value, 1) = "{" AndAlso Right(a.Value, 1) = "}"
            If estObjet Then
                LstJson &= a.Value
            Else
                LstJson &= """" & Replace(a.Value, """", "\""") & """"
            End If
            first = False
        Next
        LstJson &= " }"
        Return LstJson
    End Function

    'Remplace les caracteres donnes par remplacement, hors des valeurs texte (entre guillemets) qui les gardent
    Private Function remplacerHorsChaines(ByVal jsonString As String, ByVal caracteres As String, ByVal remplacement As String) As String
        Dim resultat As New System.Text.StringBuilder
        Dim dansChaine As Boolean = False
        Dim echappe As Boolean = False
        For Each c As Char In jsonString
            If echappe Then
                echappe = False
            ElseIf dansChaine AndAlso c = "\"c Then
                echappe = True
            ElseIf c = """"c Then
                dansChaine = Not dansChaine
            ElseIf Not dansChaine AndAlso caracteres.IndexOf(c) >= 0 Then
                resultat.Append(remplacement)
                Continue For
            End If
            resultat.Append(c)
        Next
        Return resultat.ToString()
    End Function

End Module
