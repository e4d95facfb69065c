' Reads the structures returned by the FISISV reader library into the shared VITALE record, then
' derives patient data and rights answers from it. charger_carte_vitale calls FISISV_RecupStruct
' once per index and turns each returned buffer into an SSVBloc with SSVBuffer2Bloc. It cleans
' beneficiary fields through controle_donnees_vitale and copies beneficiary 1 into PatientVitale
' through charger_donnees_vitale. voirdroitscomp later reads the same VITALE state to answer "O"
' or "N" for a date, and uses casspecialsansperiode for exception cases. StockerStruct140 rebuilds
' older block types as types 4 and 5, and MyVerySpecial_RecupStruct replays them as buffers
' through SSVBloc2Buffer, the inverse of SSVBuffer2Bloc.
Option Compare Text
Imports Fiches
''' <summary>
''' Gestion des données reçues d'une carte vitale, monétique
''' </summary>
Public Module Vitale_function

    ''' <summary>
    ''' Reference date that casspecialsansperiode measures a quality "06" beneficiary's birth date
    ''' against. Nothing in this module assigns it, so it must be set before rights are checked.
    ''' </summary>
    Public globdatderprest As Date
    ''' <summary>
    ''' Contract numbers compared with the beneficiary's VITALE_COMPL_MUTUELLE field in
    ''' voirdroitscomp. When that field equals NO_CONTRAT_CMU or NO_CONTRAT_CMU_BIS, the regime-99
    ''' shortcut is skipped for that beneficiary.
    ''' </summary>
    Public NO_CONTRAT_CMU As String
    Public NO_CONTRAT_CMU_BIS As String
    Public NO_CONTRAT_CMU_TER As String
    ''' <summary>
    ''' Controle 
    ''' </summary>
    ''' <param name="contind">index du bénéficiaire</param>
    Public Sub controle_donnees_vitale(contind)
        ' Cleans one beneficiary's fields in place, right after SSVBuffer2Bloc has filled them.
        ' Insured-level codes are handled only when the first beneficiary is cleaned, so they are
        ' touched once per card. Numeric values are zero-padded: regime "1" becomes "01", caisse
        ' "12" becomes "012", centre "5" becomes "0005". Empty or non-numeric values fail
        ' IsNumeric and become all zeros. This gives the fixed widths that casspecialsansperiode
        ' and voirdroitscomp compare against.
        If contind = 1 Then
            'Controle du régime
            If IsNumeric(VITALE.assure.Fields(VITALE_CODE_REGIME)) Then
                VITALE.assure.Fields(VITALE_CODE_REGIME) = Format(Val(VITALE.assure.Fields(VITALE_CODE_REGIME)), "00")
            Else
                VITALE.assure.Fields(VITALE_CODE_REGIME) = "00"
            End If
            If IsNumeric(VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE)) Then
                VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = Format(Val(VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE)), "000")
            Else
                VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = "000"
            End If
            If IsNumeric(VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE)) Then
                VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = Format(Val(VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE)), "0000")
            Else
                VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = "0000"
            End If
        End If
        'Controle de date de naissance en monétique
        If Len(VITALE.benef(contind).Fields(VITALE_DATE_NAISSANCE)) = 8 Then
            Dim tempo As String
            tempo = VITALE.benef(contind).Fields(VITALE_DATE_NAISSANCE) + "0000"
            VITALE.benef(contind).Fields(VITALE_DATE_NAISSANCE) = tempo
        End If
        'Rang gémellaire
        If IsNumeric(VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE)) Then
            VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE) = Format(Val(VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE)), "0")
        Else
            VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE) = "1"
        End If
        'Qualite
        If IsNumeric(VITALE.benef(contind).Fields(VITALE_QUALITE)) Then
            VITALE.benef(contind).Fields(VITALE_QUALITE) = Format(Val(VITALE.benef(contind).Fields(VITALE_QUALITE)), "00")
        Else
            VITALE.benef(contind).Fields(VITALE_QUALITE) = "00"
        End If

    End Sub

    ''' <summary>
    ''' Clears only the presence flag and the insured block's field count. Beneficiary blocks and
    ''' field arrays keep their contents until the next charger_carte_vitale.
    ''' </summary>
    Public Sub enleve_vitale()
        vitpresente = False
        VITALE.assure.FieldsCount = 0
        Exit Sub
    End Sub
    ''' <summary>
    ''' Charge la carte vitale via la DLL ssv
    ''' </summary>
    Public Sub charger_carte_vitale()
        ' The value returned by each read is the block type, and the Select Case below branches on
        ' it. Index 0 must be the insured block, whose type equals VITALE_NO_BLOC_ASSURE. Any
        ' other type shows a popup and stops loading before vitpresente is set. Later indexes are
        ' read until the library returns a negative value or 300 indexes have been tried. Blocks
        ' 105 to 111 are attached to the most recently read beneficiary, so they must arrive after
        ' their beneficiary block.
        VITALE.Initialize()

        Dim ind As Integer = 0
        Dim struct As Short
        indbvit = 0
        Dim bloc As Integer = 0
        Dim index As Short
        Dim z As Object

        Do
            If bloc = 0 Then 'premier appel de recup struct : bloc intitulé
                ' The buffer is refilled with 64000 spaces before every call. SSVBuffer2Bloc
                ' ignores whatever follows the last field marker, so the trailing padding never
                ' becomes a field.
                tbv = New String(" ", 64000)
                ret = FISISV_RecupStruct(bloc, tbv, 64000)
                Call ServiceCommon.TrapError(ret)
                If ret = VITALE_NO_BLOC_ASSURE Then
                    VITALE.assure = SSVBuffer2Bloc(tbv)
                    ' Work-accident and family blocks are reset to a single unset slot with no
                    ' fields. They stay empty unless blocks 103 or 102 arrive later in the loop.
                    VITALE.accidenttravail.Type = 0
                    VITALE.accidenttravail.Fields = New String(0) {}
                    VITALE.accidenttravail.FieldsCount = 0
                    VITALE.amofamille.Type = 0
                    VITALE.amofamille.Fields = New String(0) {}
                    VITALE.amofamille.FieldsCount = 0
                    ' conversion40_101 copies the type-40 insured fields into the 14-slot
                    ' assurecomp131 layout. It runs only when the insured block type is 40 and
                    ' lecteurunquarante is false.
                    If VITALE_NO_BLOC_ASSURE = 40 And Not lecteurunquarante Then
                        conversion40_101()
                    End If
                Else
                    Call structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Pas de 4 ??  " + Str(VITALE_NO_BLOC_ASSURE), PopupErreurType.simpleavecboutonok, "")
                    Exit Sub
                End If
                If ret < 0 Then
                    Exit Do
                End If
            Else
                tbv = New String(" ", 64000)
                ret = FISISV_RecupStruct(bloc, tbv, 64000)
                Call ServiceCommon.TrapError(ret)
                If ret < 0 Then
                    Exit Do
                Else
                    Select Case ret
                        Case VITALE_NO_BLOC_BENEFICIAIRE
                            ' Beneficiaries are numbered from 1, so slot 0 of benef and cbenef is
                            ' not filled here. All of the beneficiary's list counters are zeroed
                            ' before its sub-blocks are counted.
                            indbvit = indbvit + 1
                            VITALE.benef(indbvit) = SSVBuffer2Bloc(tbv)
                            controle_donnees_vitale(indbvit)
                            VITALE.cbenef(indbvit).presencegroupe105 = False ' par defaut jamais de 105 sauf si lu en 6 ou 40 ou 62 (suivant HL7 Sesam Vitale 42)
                            VITALE.cbenef(indbvit).nbperdamo = 0
                            VITALE.cbenef(indbvit).nbpercc = 0
                            VITALE.cbenef(indbvit).nbmutuelle = 0
                            VITALE.cbenef(indbvit).nbpermutuelle = 0
                            VITALE.cbenef(indbvit).nbdonneescomp = 0
                            VITALE.cbenef(indbvit).nbrufcomp = 0
                            ' ret still holds the block type here, so this test passes only when
                            ' VITALE_NO_BLOC_BENEFICIAIRE is 41. In that case
                            ' conversionmutuelle131140 runs for this beneficiary only if field 7
                            ' is not blank.
                            If ret = 41 Then
                                If Trim(VITALE.benef(indbvit).Fields(7)) <> "" Then
                                    conversionmutuelle131140(indbvit)
                                End If
                            End If
                        Case 102
                            VITALE.amofamille = SSVBuffer2Bloc(tbv)
                        Case 103
                            VITALE.accidenttravail = SSVBuffer2Bloc(tbv)
                            ' CInt raises an exception if field 0 of the work-accident block is
                            ' empty or not numeric. The next FISISV_RecupStruct call replaces ret
                            ' before it is tested again.
                            ret = CInt(VITALE.accidenttravail.Fields(0))
                        Case 105
                            ' Receiving any 105 block sets the flag, even an empty one. A buffer
                            ' whose trimmed length is exactly 11 counts as an empty group: it
                            ' resets the period count to 0 and adds no entry.
                            VITALE.cbenef(indbvit).presencegroupe105 = True
                            If Len(Trim(tbv)) = 11 Then
                                VITALE.cbenef(indbvit).nbperdamo = 0
                            Else
                                VITALE.cbenef(indbvit).nbperdamo = VITALE.cbenef(indbvit).nbperdamo + 1
                                ' Lists here are 1-based. ReDim Preserve grows the array to the
                                ' new count, so entry n sits at index n and index 0 stays unused.
                                ' The same pattern applies to percc, mutuelle, perdmut and
                                ' donneescomp.
                                ReDim Preserve VITALE.cbenef(indbvit).perdamo(VITALE.cbenef(indbvit).nbperdamo)
                                VITALE.cbenef(indbvit).perdamo(VITALE.cbenef(indbvit).nbperdamo) = SSVBuffer2Bloc(tbv)
                            End If
                        Case 106
                            VITALE.cbenef(indbvit).nbpercc = VITALE.cbenef(indbvit).nbpercc + 1
                            ReDim Preserve VITALE.cbenef(indbvit).percc(VITALE.cbenef(indbvit).nbpercc)
                            VITALE.cbenef(indbvit).percc(VITALE.cbenef(indbvit).nbpercc) = SSVBuffer2Bloc(tbv)
                            ' Reading fields 0 to 3 raises IndexOutOfRangeException unless the
                            ' block has at least four fields. The 107, 108 and 109 loops below
                            ' impose the same kind of minimum.
                            For index = 0 To 3
                                z = VITALE.cbenef(indbvit).percc(VITALE.cbenef(indbvit).nbpercc).Fields(index)
                            Next
                        Case 107
                            VITALE.cbenef(indbvit).nbmutuelle = VITALE.cbenef(indbvit).nbmutuelle + 1
                            ReDim Preserve VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle)
                            VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle) = SSVBuffer2Bloc(tbv)
                            ' Field 0 is left-padded with zeros to eight characters, so "1234"
                            ' becomes "00001234". Values of eight characters or more are left
                            ' untouched.
                            If (Len(VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(0)) < 8) Then
                                VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(0) = Right("0000000" & VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(0), 8)
                            End If
                            ' The services field is kept only when the service type is "7", and is
                            ' then cut to its first ten characters. For any other type it is
                            ' blanked.
                            If VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_TYPSERVSTS) <> "7" Then
                                VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS) = ""
                            Else
                                If (Len(VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS)) > 10) Then
                                    VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS) = Left(VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS), 10)
                                End If
                            End If
                            For index = 0 To 5
                                z = VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(index)
                            Next
                        Case 108
                            ' Same empty-group rule as block 105: a trimmed length of exactly 11
                            ' resets nbpermutuelle to 0 without storing an entry.
                            If Len(Trim(tbv)) = 11 Then
                                VITALE.cbenef(indbvit).nbpermutuelle = 0
                            Else
                                VITALE.cbenef(indbvit).nbpermutuelle = VITALE.cbenef(indbvit).nbpermutuelle + 1
                                ReDim Preserve VITALE.cbenef(indbvit).perdmut(VITALE.cbenef(indbvit).nbpermutuelle)
                                VITALE.cbenef(indbvit).perdmut(VITALE.cbenef(indbvit).nbpermutuelle) = SSVBuffer2Bloc(tbv)
                                For index = 0 To 1
                                    z = VITALE.cbenef(indbvit).perdmut(VITALE.cbenef(indbvit).nbpermutuelle).Fields(index)
                                Next
                            End If
                        Case 109
                            VITALE.cbenef(indbvit).nbdonneescomp = VITALE.cbenef(indbvit).nbdonneescomp + 1
                            ReDim Preserve VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp)
                            VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp) = SSVBuffer2Bloc(tbv)
                            For index = 0 To 11
                                z = VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(index)
                            Next
                            ' If any one of the routing, domain or host fields is empty, all three
                            ' are blanked. Later readers therefore see either a complete routing
                            ' triple or none.
                            If VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_ROUTAGE) = "" Or VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_DOMAINE) = "" Or VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_IDENTHOTE) = "" Then
                                VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_ROUTAGE) = ""
                                VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_DOMAINE) = ""
                                VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_IDENTHOTE) = ""
                            End If
                        Case 110
                            'rien a lire dans le ruf complémentaire
                        Case 111
                            VITALE.cbenef(indbvit).nbrufcomp = VITALE.cbenef(indbvit).nbrufcomp + 1
                            ' nbrufcomp counts the 111 blocks received, but rufcomp keeps only the
                            ' last one.
                            VITALE.cbenef(indbvit).rufcomp = SSVBuffer2Bloc(tbv)
                        Case Else
                            ' An unknown block type stops loading here. The cleanup of unused
                            ' slots and the call to charger_donnees_vitale are skipped, and
                            ' vitpresente is left unchanged.
                            Call structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Id de bloc inconnu ?", PopupErreurType.simpleavecboutonok, "")
                            Exit Sub
                    End Select
                End If
            End If

            bloc = bloc + 1
            ' The cap of 300 ends the loop if the library never returns a negative value.
            If bloc > 300 Then
                Exit Do
            End If
        Loop
        ' After the increment, indbvit points one past the last beneficiary read. Every slot from
        ' there to 19 gets its fields blanked and its rufcomp, percc, donneescomp and mutuelle
        ' counters zeroed. This stops an earlier card's beneficiaries from showing up as extras.
        indbvit = indbvit + 1
        For index = indbvit To 19
            For struct = 0 To VITALE.benef(index).FieldsCount - 1
                VITALE.benef(index).Fields(struct) = ""
            Next
            For struct = 0 To 11
                VITALE.cbenef(index).nbrufcomp = 0
                VITALE.cbenef(index).nbpercc = 0
                VITALE.cbenef(index).nbdonneescomp = 0
                VITALE.cbenef(index).nbmutuelle = 0
            Next
        Next
        ' indbvit is above 1 only if at least one beneficiary block was read. In that case the
        ' card is marked present and beneficiary 1 is loaded into PatientVitale.
        If indbvit > 1 Then
            vitpresente = True
            benec = 1
            Call charger_donnees_vitale(Teleservices.benec)
        End If

    End Sub
    ''' <summary>
    ''' Si le lecteur utilisé ne peut lire en mode 140, on le convertit vers le 140, on passe toujours en mode 140 pour l'exploitation de la carte vitale en interne
    ''' </summary>
    Public Sub conversion40_101()
        'on mappe le bloc 101 comp sur le bloc 40 lu 
        assurecomp131.Fields = New String(13) {}
        ' Builds a 14-field type-101 block from the type-40 insured block. Source fields 0 and 1
        ' go to slots 0 and 1, and source fields 2 to 8 go to slots 6 to 12. Slots 2 to 5 and 13
        ' stay empty. VITALE.assure needs at least nine fields, or indexing raises an exception.
        assurecomp131.FieldsCount = 14
        assurecomp131.Type = 101
        assurecomp131.Fields(0) = VITALE.assure.Fields(0)
        assurecomp131.Fields(1) = VITALE.assure.Fields(1)
        assurecomp131.Fields(2) = ""
        assurecomp131.Fields(3) = ""
        assurecomp131.Fields(4) = ""
        assurecomp131.Fields(5) = ""
        assurecomp131.Fields(6) = VITALE.assure.Fields(2)
        assurecomp131.Fields(7) = Trim(VITALE.assure.Fields(3)) 'nom prenom
        assurecomp131.Fields(8) = VITALE.assure.Fields(4)
        assurecomp131.Fields(9) = VITALE.assure.Fields(5)
        assurecomp131.Fields(10) = VITALE.assure.Fields(6)
        assurecomp131.Fields(11) = VITALE.assure.Fields(7)
        assurecomp131.Fields(12) = VITALE.assure.Fields(8)
        assurecomp131.Fields(13) = ""
    End Sub
    ''' <summary>
    ''' Charge les données patients de la CV en tenant compte de l'index du bénéficiaire
    ''' </summary>
    ''' <param name="ben">index du bénéficiaire à charger</param>
    Public Sub charger_donnees_vitale(ByVal ben As Integer)
        'charge les données patient en tenant compte de l'index du bénéficiaire à charger
        identvit = VITALE.assure.Fields(VITALE_NUMERO_IMMAT)
        ' Copies the immatriculation number and one beneficiary's fields into
        ' PatientVitale(indpat). indpat is not set here, so the caller decides which patient slot
        ' is overwritten. nomass and prenomass receive the beneficiary's own names.
        PatientVitale(indpat).nom = VITALE.benef(ben).Fields(VITALE_NOM_PATRO)
        PatientVitale(indpat).prenom = VITALE.benef(ben).Fields(VITALE_PRENOM)
        PatientVitale(indpat).nomass = VITALE.benef(ben).Fields(VITALE_NOM_PATRO)
        PatientVitale(indpat).prenomass = VITALE.benef(ben).Fields(VITALE_PRENOM)
        PatientVitale(indpat).adresse = VITALE.benef(ben).Fields(VITALE_ADRESSE)
        ' Reorders characters 1-4, 5-6 and 7-8 of the stored value, so "198005120000" gives
        ' "12/05/1980". No date validation is done.
        PatientVitale(indpat).datenais = Mid(VITALE.benef(ben).Fields(VITALE_DATE_NAISSANCE), 7, 2) & "/" & Mid(VITALE.benef(ben).Fields(VITALE_DATE_NAISSANCE), 5, 2) & "/" & Mid(VITALE.benef(ben).Fields(VITALE_DATE_NAISSANCE), 1, 4)
        PatientVitale(indpat).numeroimm = VITALE.assure.Fields(VITALE_NUMERO_IMMAT)
        PatientVitale(indpat).qualite = VITALE.benef(ben).Fields(VITALE_QUALITE)
        PatientVitale(indpat).typident = VITALE.assure.Fields(VITALE_TYPE_IDENTIFICATION)
    End Sub
    ''' <summary>
    ''' Normalisation du nom ou du prénom venant des données CV afin de prendre en compte l'apostrophe
    ''' </summary>
    ''' <param name="entree">donnée à verifier</param>
    ''' <returns>données normalisées</returns>
    Public Function normalizenomprenom(entree As Object) As String
        ' Doubles every apostrophe, so "D'ARC" becomes "D''ARC". After finding an apostrophe at i,
        ' the code inserts a second one right after it and resumes the search at i + 2, past the
        ' pair, so inserted quotes are never found again. An apostrophe in the last position
        ' returns early with one appended, which gives the same doubling ("AB'" becomes "AB''").
        ' Text without apostrophes is returned unchanged.
        Dim temp As String
        Dim i As Short
        Dim temp1 As String
        Dim temp2 As String
        temp = entree
        i = 1
        While InStr(i, temp, "'", CompareMethod.Text) <> 0
            i = InStr(i, temp, "'", CompareMethod.Text)
            If i = Len(temp) Then
                temp1 = temp
                normalizenomprenom = temp1 + "'"
                Exit Function
            End If
            temp1 = Left(temp, i)
            temp2 = Right(temp, Len(temp) - i)
            temp = temp1 + "'" + temp2
            i = i + 2
        End While
        normalizenomprenom = temp
    End Function
    ''' <summary>
    ''' Conversion d'un buffer de données CV en bloc pour traitement basé sur une librairie de recup des données CV
    ''' </summary>
    ''' <param name="buf">buffer de données CV</param>
    Public Function SSVBuffer2Bloc(ByVal buf As String) As SSVBloc
        ' Parses "000104<#F>a<#F>b<#F>" into Type 104 and Fields {"a","b"}. Val reads the type
        ' from the first six characters. Each piece of text between two consecutive markers
        ' becomes one field, so a final field needs a closing marker. With no marker at all, Type
        ' is still set, FieldsCount is 0 and Fields has one unset slot. Once a field exists,
        ' Fields is grown one slot per field, so it always holds exactly FieldsCount entries.
        Dim DebutBloc As Integer
        Dim FinBloc As Integer
        Dim Decal As Short
        SSVBuffer2Bloc.Type = 0
        SSVBuffer2Bloc.Fields = New String(0) {}
        SSVBuffer2Bloc.FieldsCount = 0
        SSVBuffer2Bloc.Type = Val(Left(buf, 6))
        Decal = 0
        DebutBloc = InStr(buf, "<#F>", CompareMethod.Text)
        If DebutBloc = 0 Then
            Exit Function
        Else
            Do
                ' Each search starts just after the current marker, and the end marker becomes the
                ' start of the next field. Markers are matched case-insensitively.
                FinBloc = InStr(DebutBloc + Len("<#F>"), buf, "<#F>", CompareMethod.Text)
                If FinBloc = 0 Then Exit Do
                ReDim Preserve SSVBuffer2Bloc.Fields(SSVBuffer2Bloc.FieldsCount)
                SSVBuffer2Bloc.Fields(SSVBuffer2Bloc.FieldsCount) = Mid(buf, DebutBloc + Len("<#F>"), FinBloc - (DebutBloc + Len("<#F>")))
                SSVBuffer2Bloc.FieldsCount = SSVBuffer2Bloc.FieldsCount + 1
                DebutBloc = FinBloc
            Loop
        End If
    End Function
    ''' <summary>
    ''' load dll vitale
    ''' </summary>
    Public Sub initialiserLectureCartes()
        ' Compares the library's version number with the minimum 33370. Below that, it shows a
        ' startup-impossible popup and calls LibererResourcesAvantFermeture. FISISV_STS_InitLIB is
        ' then called; its return code stays in the local retinit and is not returned.
        Dim ver As Integer
        Dim retinit As Integer
        'récupère numéro de version de la DLL
        ver = FISISV_VersionNumber
        If ver < 33370 Then 'ou autre index de version minimum exigée       
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Call structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("DEMARRAGE IMPOSSIBLE : " + vbCrLf + vbCrLf _
              + "Le fichier FISISV32.DLL installé sur votre système n'est pas de la bonne version. (" + CStr(ver) + ")" + vbCrLf _
              + "Une version 3.70/32 bits (ou supérieure) est nécessaire au bon fonctionnement" + vbCrLf _
              + "de votre version de TransCAM.", PopupErreurType.simpleavecboutonok, "")
            Call LibererResourcesAvantFermeture()
        End If

        'Initialise la libriairie
        retinit = FISISV_STS_InitLIB
    End Sub
    ''' <summary>
    ''' recupere les cartes defaut via le ini iris
    ''' </summary>
    ''' <param name="CPS"></param>
    ''' <param name="Vitale"></param>
    Public Sub getCards(ByRef CPS As String, ByRef Vitale As String)
        ' Resolves the CPS and Vitale reader names from the ini file Filenameini. "serial" seeds
        ' both candidates, then "serialCPS" and "serialVitale" override them before
        ' ServiceCommon.GetDefaultCards is called. If detectionAutoLecteurs is 1, the values left
        ' in cpsDefaut and vitaleDefaut are used directly. Otherwise "rescps" and "resvitale" are
        ' read with those values as defaults. Results go into G_resCPS and G_resVitale and back
        ' through the ByRef arguments.
        Dim reslong As Integer
        Dim ress As String
        Dim resdef As String
        Dim verif As String
        Dim cpsDefaut As String
        Dim vitaleDefaut As String
        ' GetPrivateProfileString returns the number of characters copied, and Left(ress, reslong)
        ' keeps exactly that many. ress can therefore be reused across reads without being
        ' cleared.
        ress = Space(255)
        resdef = ""
        verif = ""
        reslong = GetPrivateProfileString("general", "serial", "", ress, 255, Filenameini)
        If reslong > 0 Then
            resdef = Left(ress, reslong)
            verif = resdef
        End If
        reslong = GetPrivateProfileString("general", "serialCPS", "", ress, 255, Filenameini)
        If reslong > 0 Then
            resdef = Left(ress, reslong)
        End If
        reslong = GetPrivateProfileString("general", "serialVitale", "", ress, 255, Filenameini)
        If reslong > 0 Then
            verif = Left(ress, reslong)
        End If
        cpsDefaut = ""
        vitaleDefaut = ""
        ServiceCommon.GetDefaultCards(cpsDefaut, vitaleDefaut, resdef, verif)
        If GetPrivateProfileInt("general", "detectionAutoLecteurs", 0, Filenameini) = 1 Then 'on ecrase les 2 handles cartes telles que renvoyées par la detection automatique
            G_resCPS = cpsDefaut
            G_resVitale = vitaleDefaut
            cpsNonTrouvee = False
            vitaleNonTrouvee = False
        Else
            ress = Space(255)
            ' Because cpsDefaut is passed as the default, a missing key already yields it. reslong
            ' is 0 only when the result is empty, and the explicit fallback then assigns the same
            ' value.
            reslong = GetPrivateProfileString("general", "rescps", cpsDefaut, ress, 250, Filenameini)
            If reslong = 0 Then
                G_resCPS = cpsDefaut
            Else
                G_resCPS = Left(ress, reslong)
            End If
            reslong = GetPrivateProfileString("general", "resvitale", vitaleDefaut, ress, 250, Filenameini)
            If reslong = 0 Then
                G_resVitale = vitaleDefaut
                ' vitaleNonTrouvee is set only in this branch, from whether the resolved Vitale
                ' value is empty. cpsNonTrouvee is left as it was.
                vitaleNonTrouvee = True
            Else
                G_resVitale = Left(ress, reslong)
                vitaleNonTrouvee = False
            End If
        End If
        CPS = G_resCPS
        Vitale = G_resVitale
    End Sub
    ''' <summary>
    ''' Conversion bloc vers string
    ''' </summary>
    ''' <param name="pBloc"></param>
    Public Function SSVBloc2Buffer(ByVal pBloc As SSVBloc) As String
        ' Inverse of SSVBuffer2Bloc: Type 104 with Fields {"a","b"} gives "000104<#F>a<#F>b<#F>",
        ' which parses back to the same block. The type is zero-padded to six digits. A block with
        ' no fields yields only the type followed by one marker.
        Dim indiceinterne As Short
        SSVBloc2Buffer = Format(pBloc.Type, "000000")
        For indiceinterne = 0 To pBloc.FieldsCount - 1
            SSVBloc2Buffer = SSVBloc2Buffer & "<#F>" & pBloc.Fields(indiceinterne)
        Next
        SSVBloc2Buffer = SSVBloc2Buffer & "<#F>"
    End Function
    ''' <summary>
    ''' charge les fiches de donneees du patient si cv presente et patient de ssv ou monetique
    ''' </summary>
    Public Sub charger_fds_patient()
        Exit Sub
    End Sub
    ''' <summary>
    ''' complement si carte vitale présente
    ''' </summary>
    Public Sub charger_sup_assure()
        If Teleservices.benec > 0 Then Exit Sub
    End Sub
    ''' <summary>
    ''' formattage date vers saisie dmp
    ''' </summary>
    ''' <param name="dateentree"></param>
    Public Function cvdatejjmmaaaaDMP(ByVal dateentree As String) As String
        ' Converts "yyyymmdd..." into "dd/mm/yyyy" when the input is numeric and at least six
        ' characters long, so "198005120000" gives "12/05/1980". Anything else, including an empty
        ' string, is returned unchanged.
        If IsNumeric(dateentree) And Len(dateentree) >= 6 Then
            cvdatejjmmaaaaDMP = Mid(dateentree, 7, 2) & "/" & Mid(dateentree, 5, 2) & "/" & Mid(dateentree, 1, 4)
        Else
            cvdatejjmmaaaaDMP = dateentree
        End If
    End Function
    ''' <summary>
    ''' Verification si CS de CLM sans periode (etranger ou declaration sans pieces)
    ''' </summary>
    ''' <param name="nbpermut"></param>
    ''' <param name="nbmut"></param>
    ''' <param name="regime"></param>
    ''' <param name="indb"></param>
    Public Function casspecialsansperiode(ByRef nbpermut, ByRef nbmut, ByRef regime, ByRef indb) As Boolean
        ' The result starts as False, and the checks below return early to keep it that way.
        ' zerosivide(regime) must be at least 91, the beneficiary must have at least one mutual
        ' block and no mutual period blocks. A quality "06" beneficiary born more than 5844 days
        ' before globdatderprest is also excluded. Regimes 91 to 96 then give True. Regime 99
        ' gives True for centre 609, or for centre 613 with caisse 281 or 441. The padded text
        ' codes such as "0609" are compared with these numbers by numeric conversion.
        casspecialsansperiode = False

        If zerosivide(regime) < 91 Then
            Exit Function
        End If

        If nbmut = 0 Then Exit Function
        If nbpermut > 0 Then Exit Function
        If Format(VITALE.benef(indb).Fields(VITALE_QUALITE), "00") = "06" Then
            If IsDate(cvdatejjmmaaaaDMP(VITALE.benef(indb).Fields(VITALE_DATE_NAISSANCE))) Then
                ' The stored birth value is first rebuilt as dd/mm/yyyy so IsDate and CDate can
                ' parse it. If it cannot be parsed, the age exclusion is skipped.
                If DateDiff(DateInterval.Day, CDate(cvdatejjmmaaaaDMP(VITALE.benef(indb).Fields(VITALE_DATE_NAISSANCE))), globdatderprest) > 5844 Then Exit Function
            End If
        End If
        Select Case regime
            Case 91 To 96 ' regimes speciaux
                casspecialsansperiode = True
            Case 99
                If VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = 609 Then casspecialsansperiode = True
                If VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = 281 And VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = 613 Then casspecialsansperiode = True
                If VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = 441 And VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = 613 Then casspecialsansperiode = True
        End Select
    End Function
    ''' <summary>
    ''' conversion date pour la vitale au format français
    ''' </summary>
    ''' <param name="dateentree"></param>
    Public Function cvdatejjmmaaaa(ByVal dateentree As String) As String
        If IsNumeric(dateentree) And Len(dateentree) >= 8 Then
            cvdatejjmmaaaa = Mid(dateentree, 7, 2) & "/" & Mid(dateentree, 5, 2) & "/" & Mid(dateentree, 1, 4)
        Else
            cvdatejjmmaaaa = dateentree
        End If
    End Function
    'en_AME nécessaire, car il nous est possible de saisir les droits AMO depuis un écran en AMC
    ''' <summary>
    ''' traitement des droits pour les éléments cartes vitales (5 types), ou nomenclatures maitrises (7 types)
    ''' </summary>
    ''' <param name="indicebenef">n° du bénéficiare</param>
    ''' <param name="date_reference_AMO">si 7 types, date sur laquelle tester les droits AMO</param>
    ''' <param name="en_AME">provenance du calcul AMO (dans le cas du 7 type, on saisi des droits AMO sur les dossiers AMC) -> True = AMO, False = AMC, inutile pour la CV</param>
    ''' <param name="dateReferenceAMC">si 7 types, date sur laquelle tester les droits AMC</param>
    Public Function voirdroitscomp(indicebenef As Integer, date_reference_AMO As Date, en_AME As Boolean, Optional dateReferenceAMC As Date = Nothing) As String
        ' Returns "O" or "N", or the raw opening-rights field when VITALE_TYPE_LECTURE is 0. For
        ' reading types 40, 131 and 131vers140, en_AME forces "O". Otherwise the checks run in
        ' this order: the special case, mutual periods against date_reference_AMO, then
        ' complementary data against dateReferenceAMC. Any other reading type scans the AMO
        ' periods stored in the beneficiary block itself.
        Dim i As Integer
        Dim dtdeb As Date
        Dim dtfin As Date
        Dim tmp As String
        Dim casactive As Boolean

        ' An omitted AMC date keeps Date's default value, which compares equal to Nothing, and is
        ' replaced by date_de_reference_AMC.
        If dateReferenceAMC = Nothing Then
            dateReferenceAMC = date_de_reference_AMC
        End If

        Dim ouv As String = VITALE.benef(indicebenef).Fields(VITALE_COMPL_OUVERTURE_DROITS)
        Dim res As String = ouv
        If VITALE_TYPE_LECTURE = TYPELECTURE.TLTYPE40 Or VITALE_TYPE_LECTURE = TYPELECTURE.TLTYPE131 Or VITALE_TYPE_LECTURE = TYPELECTURE.TLTYPE131vers140 Then
            If en_AME Then
                res = "O"
            Else 'on enlève les droits depuis le cs de clm sans periode 20140516
                If casspecialsansperiode(VITALE.cbenef(indicebenef).nbpermutuelle, VITALE.cbenef(indicebenef).nbmutuelle, VITALE.assure.Fields(VITALE_CODE_REGIME), indicebenef) Then
                    res = "O" 'cas special
                ElseIf VITALE.cbenef(indicebenef).nbpermutuelle > 0 Then
                    For j As Short = 1 To VITALE.cbenef(indicebenef).nbpermutuelle
                        ' Each yyyymmdd bound is rebuilt as dd/mm/yyyy. The first start or end
                        ' that IsDate rejects returns "N" at once. The first period whose start <=
                        ' reference <= end (both ends inclusive) returns "O". For example,
                        ' 20240101 to 20241231 with reference 15/06/2024 gives "O".
                        tmp = Mid(VITALE.cbenef(indicebenef).perdmut(j).Fields(VITALE_MUT_DEBUTDROITS), 7, 2) & "/" & Mid(VITALE.cbenef(indicebenef).perdmut(j).Fields(VITALE_MUT_DEBUTDROITS), 5, 2) & "/" & Mid(VITALE.cbenef(indicebenef).perdmut(j).Fields(VITALE_MUT_DEBUTDROITS), 1, 4)
                        If Not IsDate(tmp) Then res = "N" : Return res Else dtdeb = CDate(tmp)
                        tmp = Mid(VITALE.cbenef(indicebenef).perdmut(j).Fields(VITALE_MUT_FINDROITS), 7, 2) & "/" & Mid(VITALE.cbenef(indicebenef).perdmut(j).Fields(VITALE_MUT_FINDROITS), 5, 2) & "/" & Mid(VITALE.cbenef(indicebenef).perdmut(j).Fields(VITALE_MUT_FINDROITS), 1, 4)
                        If Not IsDate(tmp) Then res = "N" : Return res Else dtfin = CDate(tmp)
                        If DateDiff(DateInterval.Day, date_reference_AMO, dtdeb) <= 0 And DateDiff(DateInterval.Day, date_reference_AMO, dtfin) >= 0 Then res = "O" : Return res
                    Next j
                    If casactive Then
                    Else
                        res = "N"
                    End If
                ElseIf VITALE.cbenef(indicebenef).nbdonneescomp > 0 Then 'pas applicable comme on lit en 42 pour les amc / amo
                    ' Same inclusive test as the mutual periods, but on the complementary validity
                    ' dates and against dateReferenceAMC. If no period contains the date, the
                    ' result is "N".
                    For j As Short = 1 To VITALE.cbenef(indicebenef).nbdonneescomp
                        tmp = Mid(VITALE.cbenef(indicebenef).donneescomp(j).Fields(VITALE_COMPL_DEBUTVALID), 7, 2) & "/" & Mid(VITALE.cbenef(indicebenef).donneescomp(j).Fields(VITALE_COMPL_DEBUTVALID), 5, 2) & "/" & Mid(VITALE.cbenef(indicebenef).donneescomp(j).Fields(VITALE_COMPL_DEBUTVALID), 1, 4)
                        If Not IsDate(tmp) Then res = "N" : Return res Else dtdeb = CDate(tmp)
                        tmp = Mid(VITALE.cbenef(indicebenef).donneescomp(j).Fields(VITALE_COMPL_FINVALID), 7, 2) & "/" & Mid(VITALE.cbenef(indicebenef).donneescomp(j).Fields(VITALE_COMPL_FINVALID), 5, 2) & "/" & Mid(VITALE.cbenef(indicebenef).donneescomp(j).Fields(VITALE_COMPL_FINVALID), 1, 4)
                        If Not IsDate(tmp) Then res = "N" : Return res Else dtfin = CDate(tmp)
                        If DateDiff(DateInterval.Day, dateReferenceAMC, dtdeb) <= 0 And DateDiff(DateInterval.Day, dateReferenceAMC, dtfin) >= 0 Then res = "O" : Return res
                    Next j
                    res = "N"
                Else
                    res = "N"
                End If
            End If
        ElseIf VITALE_TYPE_LECTURE = 0 Then
            res = ouv
        Else
            Dim nbperiodes As Short
            nbperiodes = Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))
            ' The index arithmetic treats field N = VITALE_NOMBRE_PERIODES_DROITS_AMO as a count,
            ' followed by that many start/end pairs, then a second count and its pairs. nbperiodes
            ' is the second count, read at N + 1 + 2 × first count. If N were 20 with a first
            ' count of 1, the second count is field 23 and its pairs start at field 24. A second
            ' count of 0 returns "N".
            nbperiodes = Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO + 1 + 2 * Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))))
            If nbperiodes = 0 Then res = "N" : Return res
            Dim debutperiode As Short = VITALE_NOMBRE_PERIODES_DROITS_AMO + 2 * Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO)) + 1 + 1
            Dim finperiode As Short = debutperiode + 2 * nbperiodes
            Dim temp As String
            Dim f As Boolean
            For i = debutperiode To finperiode - 2 Step 2
                temp = VITALE.benef(indicebenef).Fields(i)
                ' f starts True on every pass. It is cleared when the mutual number matches
                ' NO_CONTRAT_CMU or NO_CONTRAT_CMU_BIS, or when a quality "06" beneficiary was
                ' born more than 5844 days before Now.
                f = True
                If VITALE.benef(indicebenef).Fields(VITALE_COMPL_MUTUELLE) = NO_CONTRAT_CMU Or VITALE.benef(indicebenef).Fields(VITALE_COMPL_MUTUELLE) = NO_CONTRAT_CMU_BIS Then
                    f = False
                End If
                If VITALE.benef(indicebenef).Fields(VITALE_QUALITE).PadLeft(2, "0") = "06" Then
                    If IsDate(cvdatejjmmaaaa(VITALE.benef(indicebenef).Fields(VITALE_DATE_NAISSANCE))) Then
                        If DateDiff(DateInterval.Day, CType(cvdatejjmmaaaa(VITALE.benef(indicebenef).Fields(VITALE_DATE_NAISSANCE)), Date), Now) > 5844 Then f = False
                    End If
                End If
                ' With f set, regime 99 with centre "0609", or centre "0613" with caisse "281" or
                ' "441", returns "O" without looking at dates. PadLeft turns "609" into "0609" so
                ' the match works. Regimes "91" to "96" match but change nothing, and these codes
                ' are read from the beneficiary block.
                If f Then
                    Select Case VITALE.benef(indicebenef).Fields(VITALE_CODE_REGIME)
                        Case "91" To "96" ' regimes speciaux
                        Case "99"
                            Select Case VITALE.benef(indicebenef).Fields(VITALE_CENTRE_GESTIONNAIRE).PadLeft(4, "0")
                                Case "0609" : res = "O" : Return res
                                Case "0613"
                                    If VITALE.benef(indicebenef).Fields(VITALE_CAISSE_GESTIONNAIRE).PadLeft(3, "0") = "281" Then res = "O" : Return res
                                    If VITALE.benef(indicebenef).Fields(VITALE_CAISSE_GESTIONNAIRE).PadLeft(3, "0") = "441" Then res = "O" : Return res
                            End Select
                    End Select
                End If
                ' A start value shorter than eight characters returns "N" at once. Otherwise the
                ' pair at i and i + 1 gets the same inclusive date test as above.
                If Len(VITALE.benef(indicebenef).Fields(i)) < 8 Then res = "N" : Return res
                tmp = Mid(VITALE.benef(indicebenef).Fields(i), 7, 2) & "/" & Mid(VITALE.benef(indicebenef).Fields(i), 5, 2) & "/" & Mid(VITALE.benef(indicebenef).Fields(i), 1, 4)
                If Not IsDate(tmp) Then res = "N" : Return res Else dtdeb = CDate(tmp)
                tmp = Mid(VITALE.benef(indicebenef).Fields(i + 1), 7, 2) & "/" & Mid(VITALE.benef(indicebenef).Fields(i + 1), 5, 2) & "/" & Mid(VITALE.benef(indicebenef).Fields(i + 1), 1, 4)
                If Not IsDate(tmp) Then res = "N" : Return res Else dtfin = CDate(tmp)
                If DateDiff(DateInterval.Day, date_reference_AMO, dtdeb) <= 0 And DateDiff(DateInterval.Day, date_reference_AMO, dtfin) >= 0 Then res = "O" : Return res
            Next
            res = "N"
            Return res
        End If

        Return res
    End Function
    ''' <summary>
    ''' renvoi bloc lu en 131 ou 140 suivant la lecture faite précédemment
    ''' </summary>
    ''' <param name="iIndex">sructure à lire</param>
    ''' <param name="pbuf">buffer retour des données</param>
    ''' <param name="lbuf"></param>
    Public Function MyVerySpecial_RecupStruct(ByVal iIndex As Integer, ByRef pbuf As String, ByVal lbuf As Integer) As Integer
        'cette fonction : je ne voulais pas ajouter une surcharge à la fonction Fisisv32.FISISV_RecupStruct, car pour Iris V5 on ne lit qu'en mode 140. Donc cela fonctionne déjà en natif sans codage.
        'mais si on lit en 131 uniquement, on garde Fisisv32.FISISV_RecupStruct

        'Le mode TOUT 140 est géré par cette fonction :
        'si on demande un bloc 131 -> pas de conversion (on renvoie le buffer de Fisisv32.FISISV_RecupStruct)
        'Si on demande un bloc 140 : on lit en 140 dans notre struct de conversion
        If ModeLecteurSV = eModeLecteur.eModeLecteur131 Then
            ' In 131 mode the library call is passed through unchanged. Otherwise StockerStruct140
            ' must already have filled struct140, which is 1-based, so iIndex 0 returns
            ' struct140(1).
            Return Fisisv32.FISISV_RecupStruct(iIndex, pbuf, lbuf)
        End If

        ' Past the last stored block this returns -4. Any caller loop that stops on a negative
        ' result then ends, just as it does when FISISV_RecupStruct runs out.
        If (iIndex + 1) > nbstruct140 Then
            Return -4 '(page N°4 du Manuel API appli)
        End If

        Dim typeBloc As Integer
        typeBloc = struct140(iIndex + 1).Type
        ' The stored block is re-serialised into pbuf, and its type is returned, as
        ' charger_carte_vitale expects from FISISV_RecupStruct.
        pbuf = SSVBloc2Buffer(struct140(iIndex + 1))
        Return typeBloc
    End Function
    ''' <summary>
    ''' conversion des structures CV lues en ancienne norme vers le format 140
    ''' </summary>
    Public Sub StockerStruct140()
        Dim i As Short

        Dim pbuf As String

        pbuf = Space(65000)

        ' nbstruct140 and struct140 are reset before each rebuild, so blocks from a previous card
        ' are dropped. Types 101 and 40 become 7-field type-4 blocks, and types 104 and 41 become
        ' type-5 blocks of 16 and 13 fields. Every other type is skipped.
        i = 0
        nbstruct140 = 0
        ReDim struct140(0)
        'on recupere les données en ancienne norme
        Dim res As Integer
        Do
            tbv = New String(" ", 64000)
            res = Fisisv32.FISISV_RecupStruct(i, tbv, 64000)
            i = i + 1
            ' i is advanced before the test. A return of 0 or less ends reading, so a block
            ' reporting type 0 also stops the loop.
            If res <= 0 Then Exit Do

            ' convertir bufferFiche en struct 131

            Dim righ131 As SSVBloc = SSVBuffer2Bloc(tbv)

            Select Case righ131.Type
                Case 101

                    'conversion d'un assuré en 140 
                    Dim righ140 As SSVBloc
                    righ140.Type = 4
                    righ140.FieldsCount = 7
                    ReDim righ140.Fields(6)

                    ' Field 0 is always "A". Source fields 7 to 12 of the type-101 block fill
                    ' slots 1 to 6.
                    righ140.Fields(0) = "A"
                    righ140.Fields(1) = righ131.Fields(7) 'nom + prenom
                    righ140.Fields(2) = righ131.Fields(8) 'adresse
                    righ140.Fields(3) = Format("#0", righ131.Fields(9))
                    righ140.Fields(4) = Format("##0", righ131.Fields(10))
                    righ140.Fields(5) = Format("###0", righ131.Fields(11))
                    righ140.Fields(6) = righ131.Fields(12)

                    nbstruct140 = nbstruct140 + 1
                    ReDim Preserve struct140(nbstruct140)
                    struct140(nbstruct140) = righ140

                Case 104

                    'conversion d'un bénéficiaire en 140
                    Dim righ140 As SSVBloc
                    righ140.Type = 5
                    righ140.FieldsCount = 16
                    ReDim righ140.Fields(15)

                    righ140.Fields(0) = righ131.Fields(0) 'nir
                    righ140.Fields(1) = righ131.Fields(1) 'type d'identification
                    righ140.Fields(2) = righ131.Fields(2) 'date
                    ' The five name parts are trimmed, joined by single spaces and cut to 160
                    ' characters, and only the outer ends are trimmed again. For example,
                    ' "DUPONT", "JEAN" and three empty parts give "DUPONT JEAN".
                    righ140.Fields(3) = Trim(Left(Trim(righ131.Fields(3)) & " " & Trim(righ131.Fields(4)) & " " & Trim(righ131.Fields(5)) & " " & Trim(righ131.Fields(6)) & " " & Trim(righ131.Fields(7)), 160)) 'nom prenom
                    righ140.Fields(4) = righ131.Fields(11) 'date de début des droits
                    righ140.Fields(5) = righ131.Fields(12) 'date de fin des droits
                    righ140.Fields(6) = Format("#0", righ131.Fields(13))

                    ' Slots 7 to 12 receive fixed defaults, "N", "0" and empty strings, rather
                    ' than card data. Slot 7 being "N" means the rebuilt block never reports
                    ' opening rights.
                    righ140.Fields(7) = "N" ' date d'ouverture des droits + affiliation à une mutuelle
                    righ140.Fields(8) = "0" 'nir ou n° provisoire
                    righ140.Fields(9) = ""
                    righ140.Fields(10) = ""  'parcours de soins
                    righ140.Fields(11) = ""  'monoprescription
                    righ140.Fields(12) = "" 'jamais renseigné

                    righ140.Fields(13) = righ131.Fields(8)  'nom
                    righ140.Fields(14) = righ131.Fields(9)  'prénom
                    righ140.Fields(15) = righ131.Fields(10)  'qualité

                    nbstruct140 = nbstruct140 + 1
                    ReDim Preserve struct140(nbstruct140)
                    struct140(nbstruct140) = righ140

                Case 40

                    'conversion d'un assuré 40 en 140
                    Dim righ140 As SSVBloc
                    righ140.Type = 4
                    righ140.FieldsCount = 7
                    ReDim righ140.Fields(6)

                    ' The same mapping as conversion40_101: source fields 2 to 8 of the type-40
                    ' block fill slots 0 to 6.
                    righ140.Fields(0) = righ131.Fields(2)
                    righ140.Fields(1) = righ131.Fields(3)
                    righ140.Fields(2) = righ131.Fields(4)
                    righ140.Fields(3) = Format("#0", righ131.Fields(5))
                    righ140.Fields(4) = Format("##0", righ131.Fields(6))
                    righ140.Fields(5) = Format("###0", righ131.Fields(7))
                    righ140.Fields(6) = righ131.Fields(8)

                    nbstruct140 = nbstruct140 + 1
                    ReDim Preserve struct140(nbstruct140)
                    struct140(nbstruct140) = righ140

                Case 41

                    'conversion d'un bénéficiaire 40 en 140
                    Dim righ140 As SSVBloc
                    righ140.Type = 5
                    righ140.FieldsCount = 13
                    ReDim righ140.Fields(12)

                    righ140.Fields(0) = righ131.Fields(0) 'nir
                    righ140.Fields(1) = righ131.Fields(1) 'type d'identification
                    righ140.Fields(2) = righ131.Fields(2) 'date de naissance
                    righ140.Fields(3) = righ131.Fields(3) 'nom
                    righ140.Fields(4) = righ131.Fields(4) 'prénom
                    righ140.Fields(5) = righ131.Fields(5) 'qualité
                    righ140.Fields(6) = Format("#0", righ131.Fields(6))

                    ' Same fixed defaults as the 104 conversion. No name-part or quality slots
                    ' follow, which is why this block has 13 fields rather than 16.
                    righ140.Fields(7) = "N" ' date d'ouverture des droits + affiliation à une mutuelle
                    righ140.Fields(8) = "0" 'nir ou n° provisoire
                    righ140.Fields(9) = ""
                    righ140.Fields(10) = ""  'parcours de soins
                    righ140.Fields(11) = ""  'monoprescription
                    righ140.Fields(12) = "" 'jamais renseigné

                    nbstruct140 = nbstruct140 + 1
                    ReDim Preserve struct140(nbstruct140)
                    struct140(nbstruct140) = righ140

            End Select
        Loop While res > 0
    End Sub
    ''' <summary>
    ''' Conversion des caractères accentués (é, è, â, ..) reçus en octets UTF-8
    ''' </summary>
    ''' <param name="p"></param>
    Public Function Belgium_UTF8_to_ASCII(ByVal p As String) As String

        ' Runs one RemplacerChaine pass per table entry. Each pass replaces the two-character
        ' sequence with the single accented letter written beside it, and each pass works on the
        ' output of the previous one.
        Belgium_UTF8_to_ASCII = p
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(169), "é")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(168), "è")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(160), "à")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(185), "ù")

        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(162), "â")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(170), "ê")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(174), "î")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(180), "ô")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(187), "û")

        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(164), "ä")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(171), "ë")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(175), "ï")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(182), "ö")
        Belgium_UTF8_to_ASCII = RemplacerChaine(Belgium_UTF8_to_ASCII, Chr(195) & Chr(188), "ü")
    End Function
    ''' <summary>
    ''' Remplace toutes les occurrences de ancien par nouveau
    ''' </summary>
    ''' <param name="chaine"></param>
    ''' <param name="ancien"></param>
    ''' <param name="nouveau"></param>
    Public Function RemplacerChaine(ByVal chaine As String, ByVal ancien As String, ByVal nouveau As String) As String
        Dim res As String
        Dim positionAncien As Integer
        Dim reste As String
        ' Builds the result left to right. The text before each match is appended, then nouveau,
        ' and the search continues in what follows the match, so inserted text is never scanned
        ' again. For example, "abcab" with ancien "ab" and nouveau "x" gives "xcx".
        ' CompareMethod.Text makes matching case-insensitive, so "AB" is replaced too.
        reste = chaine
        res = ""
        Do
            positionAncien = InStr(reste, ancien, CompareMethod.Text)
            If positionAncien <> 0 Then
                res = res & Left(reste, positionAncien - 1)
                res = res & nouveau
                reste = Right(reste, Len(reste) - positionAncien + 1 - Len(ancien))
            Else
                res = res & reste
            End If
        Loop While positionAncien > 0
        Return res
    End Function


End Module
