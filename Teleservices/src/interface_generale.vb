' Helpers for form input and drug alerts: they check and reformat typed dates and NIR strings,
' strip French accents, and sort drug substance names into alert groups. Accent stripping is the
' shared first step: each drug check lowercases the name, passes it to SupprimeTousLesAccents,
' which runs SupprimeAccent once per accented letter, then uppercases it and looks for fixed
' substrings. The drug lookups return results through ByRef arguments as well as their return
' values, so callers also read their own variables afterwards. Option Compare Text makes the
' module's equality, Select Case and InStr comparisons ignore case.
Option Compare Text

Imports System
Imports S = System.String
Imports D = System.DateTime
Imports N = System.Double
Imports B = System.Boolean
Imports I = System.Int32
Imports TZR = TLSi_AssertionLibrary2.TZR
Imports System.Windows.Forms


Public Module interface_generale


    ''' <summary>
    ''' The argument is an Object, so the comparison with 1 is late-bound: a numeric 1 or a string
    ''' such as "1" both match. The Boolean result is converted to Short on return.
    ''' </summary>
    Public Function truesiun(ByRef valeur As Object) As Short
        If valeur = 1 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Expects an eight-character yyyymmdd string. Any other length returns False at once, with no
    ''' further checks.
    ''' </summary>
    Public Function isdatelunaire(ByVal dateaaaammjj As S) As B
        Dim boolDateLunaire As B = False

        If Len(dateaaaammjj) <> 8 Then Return boolDateLunaire
        ' The two-character month slice is converted to a number for this test, so non-numeric
        ' characters in positions 5–6 raise a cast error rather than returning False. For example,
        ' "20231301" has month 13 and returns True.
        If Mid(dateaaaammjj, 5, 2) > 12 Then
            boolDateLunaire = True
        Else
            ' Each month's day limit is tested separately. "20230230" reaches the "02" case, and
            ' day 30 is greater than 29, so it returns True. February is always allowed 29 days,
            ' whatever the year.
            Select Case Mid(dateaaaammjj, 5, 2)
                'Mois de 31 jours : 01-03-05-07-08-10-12
                Case "01", "03", "05", "07", "08", "10", "12"
                    If Mid(dateaaaammjj, 7, 2) > 31 Then
                        boolDateLunaire = True
                    End If
                    'Mois de 30 jours : exceptés février
                Case "02"
                    If Mid(dateaaaammjj, 7, 2) > 29 Then
                        boolDateLunaire = True
                    End If
                Case Else
                    If Mid(dateaaaammjj, 7, 2) > 30 Then
                        boolDateLunaire = True
                    End If
            End Select
        End If

        Return boolDateLunaire
    End Function

    ''' <summary>
    ''' Spaces are removed and letters uppercased first, so input that is already grouped is
    ''' regrouped rather than doubled. The result is split into groups of 1-2-2-2-3-3-2 characters.
    ''' For example, "123456789012345" becomes "1 23 45 67 890 123 45". Characters after the
    ''' fifteenth are dropped, and an empty string gives "".
    ''' </summary>
    Public Function trtNIRChange(ByVal nir As S) As S
        Dim w_nir As S = ""

        nir = nir.Replace(" ", "")
        nir = nir.ToUpper()

        w_nir = w_nir & Left(nir, 1)
        If nir.Length > 1 Then w_nir = w_nir & " " & Mid(nir, 2, 2)
        If nir.Length > 3 Then w_nir = w_nir & " " & Mid(nir, 4, 2)
        If nir.Length > 5 Then w_nir = w_nir & " " & Mid(nir, 6, 2)
        If nir.Length > 7 Then w_nir = w_nir & " " & Mid(nir, 8, 3)
        If nir.Length > 10 Then w_nir = w_nir & " " & Mid(nir, 11, 3)
        If nir.Length > 13 Then w_nir = w_nir & " " & Mid(nir, 14, 2)
        Return w_nir
    End Function


    ''' <summary>
    ''' The parameter is untyped and is used late-bound: it must expose text and ForeColor, as a
    ''' TextBox does. The method returns the reformatted text and colours the control, but leaves
    ''' the control's text unchanged.
    ''' </summary>
    Public Function trtdatechange(ByVal textedate) As S
        Dim w_date As S = textedate.text
        ' An eight-digit entry is read as ddMMyyyy. For example, "15032024" becomes "15/03/2024",
        ' but only if IsDate accepts the slashed form under the current culture.
        If Len(textedate.text) = 8 And IsNumeric(textedate.text) Then
            If InStr(1, textedate.text, "/") = 0 Then
                If IsDate(Mid(textedate.text, 1, 2) & "/" & Mid(textedate.text, 3, 2) & "/" & Mid(textedate.text, 5, 4)) Then
                    w_date = Mid(textedate.text, 1, 2) & "/" & Mid(textedate.text, 3, 2) & "/" & Mid(textedate.text, 5, 4)
                End If
            End If
        End If

        ' A six-digit entry is read as ddMMyy and is expanded to a four-digit year through CDate
        ' and Format. For example, "150324" gives "15/03/2024". The entry is left unchanged when
        ' its first two digits are 19 or its last two are 20.
        If Len(textedate.text) = 6 And IsNumeric(textedate.text) Then
            If InStr(1, textedate.text, "/") = 0 Then
                If Val(Mid(textedate.text, 1, 2)) <> 19 And Val(Mid(textedate.text, 5, 2)) <> 20 Then
                    If IsDate(Mid(textedate.text, 1, 2) & "/" & Mid(textedate.text, 3, 2) & "/" & Mid(textedate.text, 5, 2)) Then
                        w_date = Format(CDate(Mid(textedate.text, 1, 2) & "/" & Mid(textedate.text, 3, 2) & "/" & Mid(textedate.text, 5, 2)), "dd/MM/yyyy")
                    End If
                End If
            End If
        End If

        ' The colour comes from the control's current text, not from w_date. It turns black only
        ' for a date after 1 January 2001 and no later than 31 December 3999; VB date literals are
        ' written month first.
        If IsDate(textedate.Text) Then
            If CDate(textedate.Text) > #01/01/2001# And CDate(textedate.Text) <= #12/31/3999# Then
                textedate.ForeColor = Color.Black
            Else
                textedate.ForeColor = Color.Red
            End If
        Else
            textedate.ForeColor = Color.Red
        End If

        Return w_date
    End Function

    ''' <summary>
    ''' The work is done on a copy, t, so the caller's ByRef argument is never modified. Fourteen
    ''' accented lowercase letters are mapped to plain ones.
    ''' </summary>
    Public Function SupprimeTousLesAccents(ByRef s As String) As String
        Dim t As String = s           ' on préserve la chaîne
        Dim c, d As String
        ' Traiter les accents
        c = "à" : d = "a" : SupprimeAccent(t, c, d)
        d = "â" : c = "a" : SupprimeAccent(t, d, c)
        c = "ä" : d = "a" : SupprimeAccent(t, c, d)
        d = "é" : c = "e" : SupprimeAccent(t, d, c)
        c = "è" : d = "e" : SupprimeAccent(t, c, d)
        d = "ê" : c = "e" : SupprimeAccent(t, d, c)
        c = "ë" : d = "e" : SupprimeAccent(t, c, d)
        d = "î" : c = "i" : SupprimeAccent(t, d, c)
        c = "ï" : d = "i" : SupprimeAccent(t, c, d)
        d = "ô" : c = "o" : SupprimeAccent(t, d, c)
        c = "ö" : d = "o" : SupprimeAccent(t, c, d)
        d = "û" : c = "u" : SupprimeAccent(t, d, c)
        c = "ü" : d = "u" : SupprimeAccent(t, c, d)
        d = "ç" : c = "c" : SupprimeAccent(t, d, c)
        ' retourner la chaîne traitée
        Return t
    End Function
    ''' <summary>
    ''' ByRef: the caller's variable is overwritten with its uppercased, accent-free form. Any of
    ''' the listed substrings anywhere in the name gives True.
    ''' </summary>
    Public Function estOestrogenique(ByRef strSAM As String) As Boolean
        strSAM = SupprimeTousLesAccents(strSAM.ToLower).ToUpper
        If strSAM.Contains("EYHINYLESTRADIOL") Or strSAM.Contains("ESTRADIOL") _
            Or strSAM.Contains("VALERATE D'ESTRADIOL") Or strSAM.Contains("HEMILHYDRATE") Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same normalisation as estOestrogenique, including overwriting the caller's variable, with
    ''' its own list of substrings.
    ''' </summary>
    Public Function estProgestatif(ByRef strSAM As String) As Boolean
        strSAM = SupprimeTousLesAccents(strSAM.ToLower).ToUpper
        If strSAM.Contains("LEVONORGESTREL") Or strSAM.Contains("DESOGESTREL") _
            Or strSAM.Contains("DROSPIRENONE") Or strSAM.Contains("GESTODENE") _
             Or strSAM.Contains("DIENOGEST") Or strSAM.Contains("NOMEGESTROL") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only exact matches of the two fixed codes give a result; each sets the shared mL dosing
    ''' notice and returns a label. Any other code returns "" and leaves messageAAfficher as it was.
    ''' pageALancer is never assigned here.
    ''' </summary>
    Public Function getSAMDeCIP(ByVal cip As String, ByRef messageAAfficher As String, ByRef pageALancer As String) As String

        If cip = "3400930187968" Then
            messageAAfficher = "Le dispositif d’administration est gradué en mL : veiller à indiquer sur l’ordonnance la dose à administrer au patient en mL."
            Return "EPIDYOLEX"
        ElseIf cip = "3400949147489" Then
            messageAAfficher = "Le dispositif d’administration est gradué en mL : veiller à indiquer sur l’ordonnance la dose à administrer au patient en mL."
            Return "TAREG"
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Normalises strSAM in the same way as the other checks. Groups are tested in order and the
    ''' first match wins: strSAM is replaced by the group key, messageAAfficher receives the alert
    ''' text, and the function returns True. When nothing matches, it returns False with both
    ''' outputs cleared.
    ''' </summary>
    Public Function getSAMDeSubstance(ByRef strSAM As String, ByVal splSAM() As String, ByRef messageAAfficher As String, ByRef pageALancer As String) As Boolean
        strSAM = SupprimeTousLesAccents(strSAM.ToLower).ToUpper
        ' splSAM works as a skip list. It is compared, element by element and exactly, with the
        ' normalised name before any mapping to a group key. A hit returns False before the
        ' outputs are cleared, so they keep whatever the caller passed in.
        If splSAM.Contains(strSAM) Then Return False

        messageAAfficher = ""
        pageALancer = ""

        If strSAM.Contains("CAPECITABINE") Or strSAM.Contains("FLUOROURACILE") Then
            messageAAfficher = "En raison d’un risque de toxicité sévère si le patient est porteur d’un déficit (asymptomatique) en dihydropyrimidine déshydrogénase (DPD), il est obligatoire de :"
            messageAAfficher += vbNewLine
            messageAAfficher += " - Doser l’uracilémie avant la première prescription." & vbNewLine & " Mentionner « Résultat uracilémie pris en compte » sur chaque prescription (y compris lors des renouvellements). »"
            messageAAfficher += vbNewLine & "Source : https://www.has-sante.fr/jcms/c_2892234/fr/des-recommandations-pour-prevenir-certaines-toxicites-severes-des-chimiotherapies-par-fluoropyrimidines"
            strSAM = "FLUOROPYRIMIDINES"
            Return True
        ElseIf strSAM.Contains("OFLOXACINE") Or strSAM.Contains("NORFLOXACINE") Or strSAM.Contains("MOXIFLOXACINE") _
            Or strSAM.Contains("LOMEFLOXACINE") Or strSAM.Contains("DELAFLOXACINE") Then
            messageAAfficher = "Alerte ANSM sur les fluoroquinolones."
            messageAAfficher += vbNewLine & "− Risques d’effets indésirables graves invalidants, durables et irréversibles : troubles musculo-squelettiques" _
                & ", neuropathies périphériques, anévrisme et dissection aortique, régurgitation/insuffisance des valves cardiaques."
            messageAAfficher += vbNewLine & "− Ne pas utiliser pour des infections non sévères."
            messageAAfficher += vbNewLine & "− A éviter si antécédents d’effets indésirables graves avec les fluoroquinolones ou les quinolones."
            messageAAfficher += vbNewLine & "− Prudence chez les sujets âgés, insuffisants rénaux, ou traités par corticoïdes."
            messageAAfficher += vbNewLine & "− Pour toute prescription, indiquer au patient :"
            messageAAfficher += vbNewLine & vbTab & "‒ de vous contacter rapidement ou de contacter rapidement son médecin traitant dès l'apparition de symptômes évocateurs d’effets indésirables, notamment douleurs tendineuses et musculaires."
            messageAAfficher += vbNewLine & vbTab & "‒ de contacter les services d’urgence en cas de douleurs abdominales, thoraciques ou dorsales soudaines et intenses.»"
            messageAAfficher += vbNewLine & "Source : https://ansm.sante.fr/dossiers-thematiques/les-antibiotiques/fluoroquinolones"
            strSAM = "FLUOROQUINOLONES"
            Return True
        ElseIf strSAM.Contains("TOPIRAMATE") Then
            messageAAfficher = "Afin d’assurer l’information complète des patientes sur les risques liés à une exposition au topiramate in utero :"
            messageAAfficher += vbNewLine & "- la prescription initiale annuelle est réservée aux neurologues, pédiatres ou médecins compétents « douleur » ;"
            messageAAfficher += vbNewLine & "- le médecin autorisé et la patiente doivent co-signer une attestation annuelle d’information partagée ;"
            messageAAfficher += vbNewLine & "- une brochure d’information doit être remise à la patiente."
            messageAAfficher += vbNewLine & "Source : https://ansm.sante.fr/actualites/topiramate-epitomax-et-generiques-evolution-des-conditions-de-prescription-et-de-delivrance-pour-ameliorer-lacces-aux-soins-des-femmes-souffrant-de-migraine"
            strSAM = "TOPIRAMATE"
            Return True
        ElseIf strSAM.Contains("VALPROATE") Or strSAM.Contains("ACIDE VALPROIQUE") Or strSAM.Contains("DIVALPROATE") Or strSAM.Contains("VALPROMIDE") Then
            messageAAfficher = "En raison des risques associés au valproate lorsqu’il est administré pendant la grossesse, la prescription initiale chez les patientes doit obligatoirement s’accompagner de la signature d’une attestation annuelle d’information partagée "
            messageAAfficher += vbNewLine & "Source : https://ansm.sante.fr/tableau-marr/valproate-et-derives"
            strSAM = "VALPROATE"
            Return True
        ElseIf strSAM.Contains("OMEPRAZOLE") Or strSAM.Contains("LANSOPRAZOLE") Or strSAM.Contains("PANTOPRAZOLE") Or strSAM.Contains("RABEPRAZOLE") Then
            messageAAfficher = "Avant 1 an, les signes isolés de reflux de type régurgitations simples, pleurs ou irritabilité ne nécessitent pas d’IPP dès lors que la croissance est normale."
            messageAAfficher += vbNewLine & "La réassurance parentale et des mesures posturales et diététiques suffisent généralement."
            messageAAfficher += vbNewLine & "En cas de RGO pathologique, un arbre décisionnel est proposé dans la fiche pertinence."
            messageAAfficher += vbNewLine & "Source : https://www.has-sante.fr/upload/docs/application/pdf/2024-07/fiche_-_reflux_gastro-oesophagien_chez_lenfant_de_moins_dun_an.pdf"
            strSAM = "IPP"
            Return True
        ElseIf strSAM.Contains("TRAMADOL") Then
            messageAAfficher = "Depuis le 1er mars 2025, pour réduire le risque de mésusage, d’addiction et de surdosage :"
            messageAAfficher += vbNewLine & "- Ordonnance sécurisée obligatoire pour toute prescription de tramadol (seul ou en association)."
            messageAAfficher += vbNewLine & "- Limitation de la durée de prescription à 3 mois."
            messageAAfficher += vbNewLine & " Pour rappel :"
            messageAAfficher += vbNewLine & "- Durée maximale de prescription limitée à 3 mois ;"
            messageAAfficher += vbNewLine & "- Privilégier les traitements inférieurs à 7 jours pour les douleurs aiguës (petits conditionnements disponibles). »"
            messageAAfficher += vbNewLine & "Source : https://ansm.sante.fr/actualites/tramadol-et-codeine-devront-etre-prescrits-sur-une-ordonnance-securisee-des-le-1er-decembre"
            strSAM = "TRAMADOL"
            Return True
        ElseIf strSAM.Contains("CODEINE") Then
            messageAAfficher = "Depuis le 1er mars 2025, pour réduire le risque de mésusage, d’addiction et de surdosage de codéine :"
            messageAAfficher += vbNewLine & "- Ordonnance sécurisée obligatoire pour toute prescription (y compris les sirops pour la toux)."
            messageAAfficher += vbNewLine & "- Limitation de la durée de prescription à 3 mois."
            messageAAfficher += vbNewLine & "Pour rappel : privilégier les traitements de courte durée."
            messageAAfficher += vbNewLine & "Source : https://ansm.sante.fr/actualites/tramadol-et-codeine-devront-etre-prescrits-sur-une-ordonnance-securisee-des-le-1er-decembre"
            strSAM = "CODEINE"
            Return True
        ElseIf strSAM.Contains("CARBAMAZEPINE") Then
            messageAAfficher = "Pour les patientes, en raison du risque malformatif élevé sous carbamazépine, la dispensation nécessite la présentation par la patiente d’une attestation annuelle d'information partagée. "
            messageAAfficher += vbNewLine & "Source : https://ansm.sante.fr/actualites/carbamazepine-et-grossesse-renforcement-de-linformation-des-femmes-pour-les-sensibiliser-aux-risques-encourus-par-les-enfants-a-naitre"
            strSAM = "CARBAMAZEPINE"
            Return True
        ElseIf strSAM.Contains("AMPHOTERICINE B") Then
            messageAAfficher = "ALERTE ANSM - AMBISOME liposomal et FUNGIZONE injectables"
            messageAAfficher += vbNewLine & "- NON INTERCHANGEABILITE de ces médicaments à base d’amphotéricine B"
            messageAAfficher += vbNewLine & "- Risque d’erreur fatale si confusion"
            messageAAfficher += vbNewLine & "- Prescrire les médicaments sous leurs noms de marque en sus de la DCI"
            messageAAfficher += vbNewLine & "Source : https://ansm.sante.fr/informations-de-securite/ambi-some-liposomal-50-mg-et-fungizone-50-mg-injectable-attention-ces-deux-specialites-ne-sont-pas-interchan-geables"
            strSAM = "AMPHOTERICINEB"
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each pass finds the first remaining occurrence and rebuilds s from the text before it, the
    ''' replacement and the text after it. The loop repeats until InStr returns 0, so every
    ''' occurrence is replaced.
    ''' </summary>
    Public Sub SupprimeAccent(ByRef s As String, ByRef CaractereAccent As String, ByRef CaractereSansAccent As String)
        Dim w_strTemp As String = ""
        Dim i As Short
        Do
            i = InStr(s, CaractereAccent)
            If i = 0 Then Exit Do
            If i > 1 Then w_strTemp = Left(s, i - 1)
            w_strTemp += CaractereSansAccent
            If i < Len(s) Then w_strTemp += Right(s, Len(s) - i)
            s = w_strTemp
        Loop
    End Sub

End Module
