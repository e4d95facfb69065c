Imports DMPLibrary.Tools.CDAReader

''' <summary>
''' Reading of the results of an HPRIM biology report: each "RES|" line gives an analysis
''' (label, code, type, then the result with its unit and normal range, and the same in a second
''' unit). resultats(0) is a header entry that holds no result (callers drop it).
''' </summary>
Public Module LectureHPRIM

    Public resultats As New List(Of var_biologie)

    ''' <summary>
    ''' Fills resultats from the HPRIM text. Lines whose type is not N (numeric), A (text) or
    ''' empty are skipped; erreurFiltre receives 0 when the text holds no result line.
    ''' </summary>
    Public Sub LectureFichier(ByVal texte As String, ByRef erreurFiltre As Double)
        resultats = New List(Of var_biologie)
        resultats.Add(New var_biologie With {.libelleVariable = "entete"})
        If texte Is Nothing Then
            erreurFiltre = 0
            Exit Sub
        End If
        For Each ligneBrute As String In texte.Split({vbCrLf, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim ligne As String = ligneBrute.Trim()
            If Not ligne.StartsWith("RES|", StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim c As String() = ligne.Split("|"c)
            Dim champ = Function(i As Integer) If(i < c.Length, c(i).Trim(), "")
            Dim typeRes As String = champ(3).ToUpper()
            If typeRes.Length > 0 AndAlso typeRes <> "N" AndAlso typeRes <> "A" Then Continue For
            Dim v As New var_biologie
            v.libelleVariable = champ(1)
            v.codeVariable = champ(2)
            v.uniteVariable.Add(New uneUniteVariable With {.numForme = 1, .valeurVariable = champ(4), .uniteVariable = champ(5), .lowRef = champ(6), .highRef = champ(7)})
            If champ(10).Length > 0 Then
                v.uniteVariable.Add(New uneUniteVariable With {.numForme = 2, .valeurVariable = champ(10), .uniteVariable = champ(11), .lowRef = champ(12), .highRef = champ(13)})
            End If
            resultats.Add(v)
        Next
        erreurFiltre = If(resultats.Count > 1, 1, 0)
    End Sub

End Module
