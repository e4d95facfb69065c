' Reads a SESAM-Vitale insured card and a health-professional card through the Fisisv32 library,
' turns each returned text structure into an SSVBloc of fields, and answers rights questions from
' the loaded data. charger_carte_vitale drives the card read: it asks for structures by index,
' parses each with SSVBuffer2Bloc, normalises beneficiary fields with controle_donnees_vitale and
' fills the shared VITALE record, then copies the first beneficiary into PatientVitale through
' charger_donnees_vitale. voirald, voirsitu and voirdroitscomp later query VITALE for the periods
' covering a date, so a completed card read must come first. StockerStruct140 and
' MyVerySpecial_RecupStruct capture structures once in a converted form and replay them by index,
' returning -4 at the end as the read loops expect. Shared state (VITALE, indbvit, tbv, ret,
' benec, vitpresente, PatientVitale) ties these routines together.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module Vitale_function


    'permet la lecture de la date  au format AAMMJJ
    Function cvdateaammjj(ByVal dateentree As String) As String
        If (IsNumeric(dateentree) And Len(dateentree) >= 6) Then
            cvdateaammjj = Mid(dateentree, 3, 2) & Mid(dateentree, 5, 2) & Mid(dateentree, 7, 2)
        Else
            cvdateaammjj = "000000"
        End If
    End Function


    ''' <summary>
    ''' Reference date against which casspecialsansperiode measures the age of a quality-06
    ''' beneficiary; it has to be set before that check runs.
    ''' </summary>
    Public globdatderprest As Date
    ''' <summary>
    ''' voirdroitscomp compares the beneficiary's complementary contract field with this value and
    ''' with NO_CONTRAT_CMU_BIS; a match cancels the CI-branch shortcut that answers "O" by regime
    ''' and centre.
    ''' </summary>
    Public NO_CONTRAT_CMU As String
    Public NO_CONTRAT_CMU_BIS As String
    Public NO_CONTRAT_CMU_TER As String



    ''' <summary>
    ''' Normalises the coded fields of one beneficiary right after its block is parsed, so later
    ''' comparisons see fixed widths. contind is the slot in VITALE.benef; when it is 1 the insured
    ''' person's regime, fund and centre codes are padded as well, which happens once per read
    ''' because charger_carte_vitale numbers beneficiaries from 1.
    ''' </summary>
    Sub controle_donnees_vitale(ByVal contind)
        'on trie les champs qui sont complétés par 00 en cas de vide
        'code regime x 2
        'caisse gestionnaire x 3
        'centre gest x 4

        If contind = 1 Then

            ' Numeric codes are rewritten with leading zeros, e.g. regime "1" becomes "01" and
            ' fund "12" becomes "012"; anything non-numeric, including an empty field, is replaced
            ' by zeros of the same width.
            If IsNumeric(VITALE.assure.Fields(VITALE_CODE_REGIME)) = True Then
                VITALE.assure.Fields(VITALE_CODE_REGIME) = Format(Val(VITALE.assure.Fields(VITALE_CODE_REGIME)), "00")
            Else
                VITALE.assure.Fields(VITALE_CODE_REGIME) = "00"
            End If
            If IsNumeric(VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE)) = True Then
                VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = Format(Val(VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE)), "000")
            Else
                VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = "000"
            End If
            If IsNumeric(VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE)) = True Then
                VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = Format(Val(VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE)), "0000")
            Else
                VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = "0000"
            End If
        End If

        'date de naissance
        If VB.Len(VITALE.benef(contind).Fields(VITALE_DATE_NAISSANCE)) = 8 Then
            Dim tstval As String
            ' An 8-character AAAAMMJJ birth date gets "0000" appended, giving 12 characters;
            ' charger_donnees_vitale and cvdatejjmmaaaa only read the first 8, so the displayed
            ' date is unchanged. Dates of any other length are left as they are.
            tstval = VITALE.benef(contind).Fields(VITALE_DATE_NAISSANCE) & "0000"
            VITALE.benef(contind).Fields(VITALE_DATE_NAISSANCE) = tstval
        End If


        'rang gemel si numeric sinon 1
        If IsNumeric(VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE)) = True Then
            ' The twin rank keeps one digit when numeric ("01" becomes "1") and defaults to "1"
            ' otherwise.
            VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE) = Format(Val(VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE)), "0")
        Else
            VITALE.benef(contind).Fields(VITALE_RANG_GEMELLAIRE) = "1"
        End If

        ' The quality code is padded to two digits like the regime, so "6" becomes "06", the value
        ' casspecialsansperiode and voirdroitscomp test for.
        If IsNumeric(VITALE.benef(contind).Fields(VITALE_QUALITE)) = True Then
            VITALE.benef(contind).Fields(VITALE_QUALITE) = Format(Val(VITALE.benef(contind).Fields(VITALE_QUALITE)), "00")
        Else
            VITALE.benef(contind).Fields(VITALE_QUALITE) = "00"
        End If
    End Sub


    ''' <summary>
    ''' Marks the card as absent and sets the insured block's field count to 0; the field array and
    ''' the beneficiary slots are not touched here and are reset by the next charger_carte_vitale.
    ''' </summary>
    Public Sub enleve_vitale()
        'efface la carte de la mémoire
        vitpresente = False
        VITALE.assure.FieldsCount = 0
    End Sub

    ''' <summary>
    ''' Shows a negative library return code in a message box. -4 is excluded because it is what
    ''' comes back once the requested structure index does not exist, which is how the read loops
    ''' detect the end of the list.
    ''' </summary>
    Public Sub TrapError(ByRef l As Integer)
        If l < 0 And Not (l = -4) Then MsgBox("La fonction a renvoyé la valeur " & CStr(l))
    End Sub



    ''' <summary>
    ''' Reads the card's structures in index order: index 0 must be the insured block, later indices
    ''' are beneficiary blocks each followed by their complementary blocks (105 to 111), which are
    ''' attached to the latest beneficiary through indbvit. The loop stops at the first negative
    ''' return or after index 300. An unknown block type, or a first block of another type, leaves
    ''' the Sub at once, so the cleanup of unused slots and the choice of beneficiary do not happen
    ''' in that case.
    ''' </summary>
    Public Sub charger_carte_vitale()
        'cette procedure cherche la carte vitale dans le lecteur et valorise VITALE
        Dim buftmp As Object
        Dim valret As Integer
        Dim indl, nbelt, codtyp As Integer
        Dim i As Integer
        ' Clears the shared VITALE record before it is refilled; everything below writes into it.
        VITALE.Initialize()

        ' on recupere tous les blocs dans l'ordre
        ' bloc assure, puis pour chaque beneficiaire ses blocs complementaires

        indbvit = 0
        indl = 0
        valret = 0



        '-----------------------------------------------------------------------------------

        ' Lit le premier bloc de la carte Vitale. Ca doit etre un bloc assuré,
        ' dans le cas contraire, c'est qu'on se trouve sur un BVR ou une carte corrompue
        For codtyp = 0 To 300
            If codtyp = 0 Then
                ' A fresh 64000-space buffer is handed to the library for each structure, with its
                ' size passed as the third argument.
                tbv = Space(64000)
                indl = codtyp
                'on cherche la structure contenant les info vitales
                ret = Fisisv32.FISISV_RecupStruct(indl, tbv, 64000)
                TrapError(ret)

                ' The return value is the structure's type; the first one must equal
                ' VITALE_NO_BLOC_ASSURE, otherwise a message shows the expected number and reading
                ' stops with VITALE as Initialize left it.
                If ret = VITALE_NO_BLOC_ASSURE Then
                    VITALE.assure = SSVBuffer2Bloc(tbv)
                    ' The work-accident and family blocks are emptied here because they are only
                    ' filled again if blocks 103 and 102 appear later on the card.
                    VITALE.accidenttravail.Type = 0
                    ReDim VITALE.accidenttravail.Fields(0)
                    VITALE.accidenttravail.FieldsCount = 0
                    VITALE.amofamille.Type = 0
                    ReDim VITALE.amofamille.Fields(0)
                    VITALE.amofamille.FieldsCount = 0
                    ' When the insured block is in the type-40 layout and lecteurunquarante is
                    ' False, conversion40_101 builds a type-101 copy of it in assurecomp131.
                    If VITALE_NO_BLOC_ASSURE = 40 And Not (lecteurunquarante) Then
                        conversion40_101()
                    End If
                Else
                    MsgBox("Pas de 4 ??  " + Str(VITALE_NO_BLOC_ASSURE))
                    Exit Sub ' on quitte la proc si le 1er bloc n est pas le bloc assure
                End If
                If ret < 0 Then Exit For
            Else
                tbv = Space(64000)
                indl = codtyp
                ret = Fisisv32.FISISV_RecupStruct(indl, tbv, 64000)
                TrapError(ret)

                ' A negative return, such as -4 past the last structure, ends the read.
                If ret < 0 Then Exit For
                'selon les cas ...
                Select Case ret
                    Case VITALE_NO_BLOC_BENEFICIAIRE
                        ' Each beneficiary block takes the next slot starting at 1 and has its
                        ' complementary counters reset, so the 105 to 111 blocks that follow are
                        ' appended to this beneficiary only.
                        indbvit = indbvit + 1
                        VITALE.benef(indbvit) = SSVBuffer2Bloc(tbv)
                        'on controle les donnees importantes
                        controle_donnees_vitale(indbvit)

                        'effacement des donnees complementaires de l'assure
                        VITALE.cbenef(indbvit).presencegroupe105 = False
                        VITALE.cbenef(indbvit).nbperdamo = 0
                        VITALE.cbenef(indbvit).nbpercc = 0
                        VITALE.cbenef(indbvit).nbmutuelle = 0
                        VITALE.cbenef(indbvit).nbpermutuelle = 0
                        VITALE.cbenef(indbvit).nbdonneescomp = 0
                        VITALE.cbenef(indbvit).nbrufcomp = 0

                        ' For a type-41 beneficiary whose field 7 is not blank,
                        ' conversionmutuelle131140 is run on that slot.
                        If ret = 41 Then
                            If Trim(VITALE.benef(indbvit).Fields(7)) <> "" Then
                                conversionmutuelle131140(indbvit)
                            End If
                        End If
                    Case 102
                        VITALE.amofamille = SSVBuffer2Bloc(tbv)
                    Case 103
                        VITALE.accidenttravail = SSVBuffer2Bloc(tbv)
                        ret = CInt(VITALE.accidenttravail.Fields(0))
                    Case 105
                        'si le bloc comprend un bloc 105, on indique sa presence
                        VITALE.cbenef(indbvit).presencegroupe105 = True


                        ' A 105 block marks presence; a trimmed buffer of exactly 11 characters is
                        ' treated as carrying no period and sets the count to 0, otherwise the
                        ' parsed block is appended. The array is redimensioned to the new count,
                        ' so entries run from 1 to nbperdamo and slot 0 stays unused.
                        If Len(Trim(tbv)) = 11 Then
                            VITALE.cbenef(indbvit).nbperdamo = 0
                        Else
                            VITALE.cbenef(indbvit).nbperdamo = VITALE.cbenef(indbvit).nbperdamo + 1
                            ReDim Preserve VITALE.cbenef(indbvit).perdamo(VITALE.cbenef(indbvit).nbperdamo)
                            VITALE.cbenef(indbvit).perdamo(VITALE.cbenef(indbvit).nbperdamo) = SSVBuffer2Bloc(tbv)
                        End If

                    Case 106
                        ' Type-106 periods are appended from index 1 upward; getsituald140 later
                        ' scans percc(1) to percc(nbpercc) in that same order.
                        VITALE.cbenef(indbvit).nbpercc = VITALE.cbenef(indbvit).nbpercc + 1
                        ReDim Preserve VITALE.cbenef(indbvit).percc(VITALE.cbenef(indbvit).nbpercc)
                        VITALE.cbenef(indbvit).percc(VITALE.cbenef(indbvit).nbpercc) = SSVBuffer2Bloc(tbv)
                        For i = 0 To 3
                            buftmp = VITALE.cbenef(indbvit).percc(VITALE.cbenef(indbvit).nbpercc).Fields(i)
                        Next

                        'BLOCS COMPLEMENTAIRES

                    Case 107
                        ' Mutuelle blocks (107) are appended the same way, from index 1;
                        ' casspecialsansperiode needs at least one of them.
                        VITALE.cbenef(indbvit).nbmutuelle = VITALE.cbenef(indbvit).nbmutuelle + 1
                        ReDim Preserve VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle)
                        VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle) = SSVBuffer2Bloc(tbv)
                        'on complete le numero de contrat jusqu a 8 digits

                        If VB.Len(VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(0)) < 8 Then
                            ' The contract number is left-padded with zeros to 8 characters, e.g.
                            ' "1234" becomes "00001234".
                            VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(0) = VB.Right("0000000" & VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(0), 8)
                        End If

                        ' The services field is kept only when the service type is "7", and then
                        ' cut to its first 10 characters; for any other type it is blanked.
                        If (VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_TYPSERVSTS) <> "7") Then
                            VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS) = ""

                        Else
                            If Len(VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS)) > 10 Then VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS) = Left(VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(VITALE_MUT_SERVICESSTS), 10)
                        End If

                        For i = 0 To 5
                            buftmp = VITALE.cbenef(indbvit).mutuelle(VITALE.cbenef(indbvit).nbmutuelle).Fields(i)
                        Next

                    Case 108
                        ' Same rule as block 105: an 11-character trimmed buffer resets the 108
                        ' period count, otherwise the period is appended to perdmut.
                        ' voirdroitscomp checks these periods before the 109 data.
                        If Len(Trim(tbv)) = 11 Then
                            VITALE.cbenef(indbvit).nbpermutuelle = 0
                        Else
                            VITALE.cbenef(indbvit).nbpermutuelle = VITALE.cbenef(indbvit).nbpermutuelle + 1
                            ReDim Preserve VITALE.cbenef(indbvit).perdmut(VITALE.cbenef(indbvit).nbpermutuelle)
                            VITALE.cbenef(indbvit).perdmut(VITALE.cbenef(indbvit).nbpermutuelle) = SSVBuffer2Bloc(tbv)
                            For i = 0 To 1
                                buftmp = VITALE.cbenef(indbvit).perdmut(VITALE.cbenef(indbvit).nbpermutuelle).Fields(i)
                            Next
                        End If


                    Case 109

                        ' Complementary data periods (109) are appended; voirdroitscomp falls back
                        ' to them when no 108 period was read.
                        VITALE.cbenef(indbvit).nbdonneescomp = VITALE.cbenef(indbvit).nbdonneescomp + 1
                        ReDim Preserve VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp)
                        VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp) = SSVBuffer2Bloc(tbv)
                        For i = 0 To 11
                            buftmp = VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(i)
                        Next

                        'test sur la conservation des données complémentaires
                        If VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_ROUTAGE) = "" Or VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_DOMAINE) = "" Or VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_IDENTHOTE) = "" Then
                            ' Routing, domain and host identifier are kept together or not at all:
                            ' if any of the three is empty, all three are cleared.
                            VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_ROUTAGE) = ""
                            VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_DOMAINE) = ""
                            VITALE.cbenef(indbvit).donneescomp(VITALE.cbenef(indbvit).nbdonneescomp).Fields(VITALE_COMPL_IDENTHOTE) = ""

                        End If

                    ' Type-110 blocks are accepted and ignored, so they do not trigger the
                    ' unknown-block exit below.
                    Case 110

                    Case 111

                        ' The 111 count grows with each block but rufcomp holds a single block, so
                        ' the last one read is the one kept.
                        VITALE.cbenef(indbvit).nbrufcomp = VITALE.cbenef(indbvit).nbrufcomp + 1
                        VITALE.cbenef(indbvit).rufcomp = SSVBuffer2Bloc(tbv)

                    Case Else ' bloc non traite
                        ' Any other type stops the read here, before the cleanup loop and before
                        ' vitpresente is set.
                        MsgBox("Id de bloc inconnu ?")
                        Exit Sub
                End Select

            End If
        Next codtyp

        ' effacement des beneficiaires non lus
        indbvit = indbvit + 1
        ' indbvit now points one past the last beneficiary read; every slot from there to 19 gets
        ' its fields emptied and its complementary counts zeroed, so nothing from a previous card
        ' remains. With 2 beneficiaries, slots 3 to 19 are cleared.
        For indl = indbvit To 19
            nbelt = VITALE.benef(indl).FieldsCount - 1
            For codtyp = 0 To nbelt
                VITALE.benef(indl).Fields(codtyp) = ""
            Next codtyp

            For codtyp = 0 To 11
                VITALE.cbenef(indl).nbrufcomp = 0
                VITALE.cbenef(indl).nbpercc = 0
                VITALE.cbenef(indl).nbdonneescomp = 0
                VITALE.cbenef(indl).nbmutuelle = 0
            Next codtyp
        Next indl


        ' indbvit above 1 means at least one beneficiary block was read; only then is the card
        ' flagged present and beneficiary 1 copied into PatientVitale. With no beneficiary,
        ' vitpresente is not changed here.
        If indbvit > 1 Then
            vitpresente = True
            'ici on choisit systématiquement le premier beneficiaire
            benec = 1
            Call charger_donnees_vitale(benec)
        Else

        End If

    End Sub
    ''' <summary>
    ''' Builds assurecomp131, a 14-field type-101 insured block, from the type-40 fields of
    ''' VITALE.assure: fields 0 and 1 are copied, fields 2 to 8 move to positions 6 to 12 (field 3
    ''' trimmed), and positions 2 to 5 and 13 are left empty. VITALE.assure itself is not modified.
    ''' </summary>
    Public Sub conversion40_101()
        'conversion du bloc assure 40 vers le format 101

        assurecomp131.Fields = New String(13) {}
        assurecomp131.FieldsCount = 14
        assurecomp131.Type = 101
        assurecomp131.Fields(0) = VITALE.assure.Fields(0)
        assurecomp131.Fields(1) = VITALE.assure.Fields(1)
        assurecomp131.Fields(2) = ""
        assurecomp131.Fields(3) = ""
        assurecomp131.Fields(4) = ""
        assurecomp131.Fields(5) = ""
        assurecomp131.Fields(6) = VITALE.assure.Fields(2)
        assurecomp131.Fields(7) = Trim(VITALE.assure.Fields(3))
        assurecomp131.Fields(8) = VITALE.assure.Fields(4)
        assurecomp131.Fields(9) = VITALE.assure.Fields(5)
        assurecomp131.Fields(10) = VITALE.assure.Fields(6)
        assurecomp131.Fields(11) = VITALE.assure.Fields(7)
        assurecomp131.Fields(12) = VITALE.assure.Fields(8)
        assurecomp131.Fields(13) = ""
    End Sub


    ''' <summary>
    ''' Copies beneficiary ben into PatientVitale(indpat), where indpat is shared state set
    ''' elsewhere. The birth date is read as AAAAMMJJ from its first 8 characters, so the "0000"
    ''' suffix added by controle_donnees_vitale is ignored, and rewritten as JJ/MM/AAAA.
    ''' </summary>
    Public Sub charger_donnees_vitale(ByVal ben As Integer)

        'cette procedure charge la table vitale a partir de la carte vitale lue

        'charge le numero d immat d apres la carte lue
        identvit = VITALE.assure.Fields(VITALE_NUMERO_IMMAT)

        'charge le nom, le prenom

        PatientVitale(indpat).nom = VITALE.benef(ben).Fields(VITALE_NOM_PATRO)
        PatientVitale(indpat).prenom = VITALE.benef(ben).Fields(VITALE_PRENOM)
        ' le nom est normalise juste avant insertion dans access


        PatientVitale(indpat).nomass = VITALE.benef(ben).Fields(VITALE_NOM_PATRO)
        ' The nomass and prenomass pair is filled from the same beneficiary fields as nom and
        ' prenom.
        PatientVitale(indpat).prenomass = VITALE.benef(ben).Fields(VITALE_PRENOM)

        PatientVitale(indpat).adresse = VITALE.benef(ben).Fields(VITALE_ADRESSE)
        'la date  mise au format jj/mm/aaaa
        PatientVitale(indpat).datenais = VB.Mid(VITALE.benef(ben).Fields(VITALE_DATE_NAISSANCE), 7, 2) + "/" + VB.Mid(VITALE.benef(ben).Fields(VITALE_DATE_NAISSANCE), 5, 2) + "/" + VB.Mid(VITALE.benef(ben).Fields(VITALE_DATE_NAISSANCE), 1, 4)

        ' The immatriculation number and identification type come from the insured block, so every
        ' beneficiary of the card gets the same values.
        PatientVitale(indpat).numeroimm = VITALE.assure.Fields(VITALE_NUMERO_IMMAT)
        PatientVitale(indpat).qualite = VITALE.benef(ben).Fields(VITALE_QUALITE)

        ' type d'identification
        PatientVitale(indpat).typident = VITALE.assure.Fields(VITALE_TYPE_IDENTIFICATION)

    End Sub


    ''' <summary>
    ''' Doubles each apostrophe so the text can sit inside a quoted SQL literal, e.g. "o'l'" becomes
    ''' "o''l''". After each insertion the search resumes past the new pair, so no apostrophe is
    ''' doubled twice. An apostrophe in last position is handled apart by appending one more and
    ''' returning at once.
    ''' </summary>
    Public Function normalizenomprenom(ByVal entree) As String
        ' double les apostrophes pour permettre de rentrer dans access
        Dim valtst As String
        Dim inptre As Short
        Dim vr0, vr1, vr2 As String
        valtst = entree
        inptre = 1
        Do
            inptre = InStr(inptre, valtst, "'")
            If inptre <> 0 Then
                If inptre = Len(valtst) Then
                    vr0 = valtst
                    normalizenomprenom = vr0 + "'"
                    Exit Function
                End If
                vr1 = Left(valtst, inptre)
                vr2 = Right(valtst, Len(valtst) - inptre)
                valtst = vr1 + "'" + vr2
                ' Skips over the pair just created: with "l'a" the apostrophe at 2 gives "l''a",
                ' the search restarts at 4, finds nothing, and the loop ends.
                inptre = inptre + 2
            End If
        Loop While inptre <> 0

        normalizenomprenom = valtst

    End Function

    ''' <summary>
    ''' Parses the library's text format: the first 6 characters give the type through Val, and each
    ''' field is the text between two consecutive "&lt;#F&gt;" markers. For
    ''' "000101&lt;#F&gt;A&lt;#F&gt;B&lt;#F&gt;" followed by spaces the result is type 101 with
    ''' fields "A" and "B" and FieldsCount 2; text after the last marker, such as buffer padding, is
    ''' dropped. With no marker or a single marker the block has no fields and Fields holds one
    ''' unset slot.
    ''' </summary>
    Public Function SSVBuffer2Bloc(ByVal buf As String) As SSVBloc
        Dim pBloc As SSVBloc
        Dim i As Short
        Dim s1, s2 As Integer

        ReDim pBloc.Fields(0)
        pBloc.Type = 0
        pBloc.FieldsCount = 0
        pBloc.Type = Val(VB.Left(buf, 6))

        s1 = InStr(buf, "<#F>")
        If s1 = 0 Then
            SSVBuffer2Bloc = pBloc
            Exit Function
        End If


        i = 0

        Do
            s2 = InStr(s1 + Len("<#F>"), buf, "<#F>")
            If s2 = 0 Then Exit Do
            ' Fields grows by one per field, so its upper bound equals the index just written and
            ' FieldsCount ends as the number of fields.
            ReDim Preserve pBloc.Fields(pBloc.FieldsCount)
            pBloc.Fields(pBloc.FieldsCount) = VB.Mid(buf, s1 + Len("<#F>"), s2 - (s1 + Len("<#F>")))

            pBloc.FieldsCount = pBloc.FieldsCount + 1
            s1 = s2
        Loop


        SSVBuffer2Bloc = pBloc
    End Function


    ''' <summary>
    ''' Compares the Fisisv32 library version number with 33370; when it is lower a blocking message
    ''' is shown and the library's resources are released. The STS initialisation call comes after
    ''' the version check whatever its outcome.
    ''' </summary>
    Public Sub initialiserLectureCartes()
        Dim CodeVersion As Integer
        Dim CodeRetour As Integer

        CodeVersion = Fisisv32.FISISV_VersionNumber()
        If (CodeVersion < 33370) Then
            ' The cursor is reset to the default pointer before the message box appears.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            MsgBox("DEMARRAGE IMPOSSIBLE : " & _
                      vbCrLf & _
                      vbCrLf & _
                      "Le fichier FISISV32.DLL installé sur votre système n'est pas de la bonne version. (" & CodeVersion & ")" & vbCrLf & _
                      "Une version 3.70/32 bits (ou supérieure) est nécessaire au bon fonctionnement" & vbCrLf & _
                      "de votre version de TransCAM.")

            Call Fisisv32.LibererResourcesAvantFermeture()
        End If

        CodeRetour = Fisisv32.FISISV_STS_InitLIB()


    End Sub

    ''' <summary>
    ''' Reads the two card resource names from the INI file, lets the fcodepin dialog handle the PIN
    ''' step, and when lectureOK is True fills the result from structure 0 (identity, return code 1)
    ''' and structures 1 to 5 (situations, return code 2). When lectureOK is False, noident,
    ''' cleident, nom and prenom stay empty char arrays and situcps an empty list.
    ''' </summary>
    Public Function LireCPS() As cps
        Dim valeurRetour As Integer
        Dim A As String
        Dim LigneEntete As String = Space(255)
        Dim ficCPS As fcodepin

        ' GetPrivateProfileString returns the number of characters copied into the 255-space
        ' buffer, so Left with that count strips the padding; a count of 0 falls back to "CPS".
        valeurRetour = GetPrivateProfileString("general", "rescps", "CPS", LigneEntete, 255, Filenameini)
        If (valeurRetour = 0) Then
            G_resCPS = "CPS"
        Else
            G_resCPS = Left(LigneEntete, valeurRetour)
        End If

        ' Same pattern for the Vitale resource name, with "Log_SV" as the fallback.
        valeurRetour = GetPrivateProfileString("general", "resvitale", "Log_SV", LigneEntete, 255, Filenameini)
        If (valeurRetour = 0) Then
            G_resVitale = "Log_SV"
        Else
            G_resVitale = Left(LigneEntete, valeurRetour)
        End If


        ' titucps is reset to Nothing first, so members not assigned below keep their default
        ' values.
        LireCPS.titucps = Nothing
        LireCPS.titucps.noident = CType("", Char())
        LireCPS.titucps.cleident = CType("", Char())
        LireCPS.titucps.nom = CType("", Char())
        LireCPS.titucps.prenom = CType("", Char())
        LireCPS.situcps = New List(Of SSVBloc)

        ficCPS = New fcodepin
        ' The dialog is modal; its outcome is read from the shared lectureOK flag just after it
        ' closes.
        ficCPS.ShowDialog()
        ficCPS.Dispose()

        If lectureOK = True Then

            A = New String(" "c, 64000)

            valeurRetour = Fisisv32.FISISV_RecupStruct(0, A, 64000)
            ' The identity is used only when index 0 returns 1; any other value leaves it empty,
            ' but the situation loop still runs.
            If (valeurRetour = 1) Then

                Dim pBloc2 As SSVBloc
                pBloc2 = SSVBuffer2Bloc(A)
                ' Fields 0 to 3 go to typcarte, tyidnat, noident and cleident, field 4 to codciv,
                ' and fields 5 and 6 to nom and prenom.
                LireCPS.titucps.typcarte = CType(pBloc2.Fields(0), Char())
                LireCPS.titucps.tyidnat = CType(pBloc2.Fields(1), Char())
                LireCPS.titucps.noident = CType(pBloc2.Fields(2), Char())
                LireCPS.titucps.cleident = CType(pBloc2.Fields(3), Char())
                LireCPS.titucps.nom = CType(pBloc2.Fields(5), Char())
                LireCPS.titucps.prenom = CType(pBloc2.Fields(6), Char())
                LireCPS.titucps.codciv = CType(pBloc2.Fields(4), Char())
                ' carte_de_test is set when the prefix matches but is not cleared when it does
                ' not, so a True from an earlier read remains.
                If (Left(New String(LireCPS.titucps.noident), 2) = "99") Then ' carte de test
                    carte_de_test = True
                End If
            End If
            ' Indices 1 to 5 are tried; a structure is added, in index order, only when its return
            ' code is 2, and other codes are skipped without stopping the loop.
            For i As Int16 = 0 To 4

                A = New String(" "c, 64000)
                valeurRetour = Fisisv32.FISISV_RecupStruct(i + 1, A, 64000)
                If (valeurRetour = 2) Then
                    Dim pBloc As SSVBloc
                    pBloc = SSVBuffer2Bloc(A)

                    LireCPS.situcps.Add(pBloc)

                End If

            Next
        End If

    End Function
    ''' <summary>
    ''' Inverse of SSVBuffer2Bloc: a zero-padded 6-digit type, then "&lt;#F&gt;" before each field
    ''' and one closing marker. Type 4 with fields "A" and "B" gives
    ''' "000004&lt;#F&gt;A&lt;#F&gt;B&lt;#F&gt;", which SSVBuffer2Bloc reads back to the same type
    ''' and fields; with FieldsCount 0 the result is the type followed by a single marker.
    ''' </summary>
    Public Function SSVBloc2Buffer(ByVal pBloc As SSVBloc) As String

        Dim j As Short
        Dim strHeader As String

        strHeader = Format(pBloc.Type, "000000")
        For j = 0 To pBloc.FieldsCount - 1
            strHeader = strHeader & "<#F>" & pBloc.Fields(j)
        Next
        strHeader = strHeader & "<#F>"

        SSVBloc2Buffer = strHeader

    End Function

    ''' <summary>
    ''' Maps a library return code to a French description, shows it when asked, and returns the
    ''' code unchanged so the caller can still test it. Negative codes describe buffer and call
    ''' problems, small positive ones configuration files, and the large values reader, card and
    ''' batch states; any unlisted code is shown in hexadecimal.
    ''' </summary>
    Public Function TrapSSVError(ByVal err_Renamed As Integer, ByVal bDisplay As Short) As Integer
        Dim szSSVDescription As String
        Dim buttons As String = vbExclamation + vbOKOnly


        Dim r As String

        ' Zero leaves at once with no message, and the function result is then the default 0.
        If err_Renamed = 0 Then Exit Function  'Pas d'erreur
        Select Case err_Renamed
            Case -8
                szSSVDescription = "Le bloc renvoyé est plus grand que 64 Ko"
            Case -7
                szSSVDescription = "Problème dans la structure passée en argument"
            Case -6
                szSSVDescription = "Mauvais type de structure passé en argument"
            Case -5
                szSSVDescription = "Ordre d'appel des fonctions incorrect"
            Case -4
                szSSVDescription = "Structure non existante"
            Case -3
                szSSVDescription = "Taille de bloc incorrecte"
            Case -2
                szSSVDescription = "Buffer trop petit"
            Case -1
                szSSVDescription = "Taille de buffer incorrecte"

                'Function status
            Case 1
                szSSVDescription = "Fichier INI inexistant."
            Case 2
                szSSVDescription = "Numéro de cas inexistant."
            Case 3
                szSSVDescription = "Fichier PAR non spécifié dans le .INI."
            Case 4
                szSSVDescription = "Fichier PAR inaccessible."
            Case 5
                szSSVDescription = "Fichier IN inaccessible."
            Case 6
                szSSVDescription = "Fichier OUT inaccessible."
            Case 7
                szSSVDescription = "Paramètre explicite ou CR non spécifié dans le fichier PAR."
            Case 8
                szSSVDescription = "Pose d'exclusivité impossible : une autre application a déjà posé une exclusivité via la même fonction"

                'Private status
            Case 10
                szSSVDescription = "Paramètre de sortie explicite non allouée."
            Case 64
                szSSVDescription = "Echange abandonné par le lecteur (lecteur réinitialisé)."
            Case 512
                szSSVDescription = "Erreur de protocole lors d'un échange avec le lecteur."
            Case 1024
                szSSVDescription = "Le lecteur de cartes SESAM-Vitale ne répond pas."
            Case 2048
                szSSVDescription = "Ouverture de session impossible."
            Case 32776
                szSSVDescription = "Ouverture de session impossible : le GALSS ou le PSS n'est pas corectement initialisé."
            Case 36863
                szSSVDescription = "Fonctionnalités du GALSS inaccessibles."
            Case 36865
                szSSVDescription = "Format du premier champ de la zone mémoire en entrée invalide."
            Case 36866
                szSSVDescription = "Format du deuxième champ de la zone mémoire en entrée invalide."
            Case 40961
                szSSVDescription = "Identifiant du premier bloc différent de 3."
            Case 40962
                szSSVDescription = "Identifiant du deuxième bloc différent de 3."
            Case 43009
                szSSVDescription = "Nombre de champs du bloc en entrée non valide."
            Case 45059
                szSSVDescription = "Trop ou pas essez de blocs de type 3."
            Case 45086
                szSSVDescription = "Trop ou pas essez de blocs de type 30."
            Case 45106
                szSSVDescription = "Trop ou pas essez de blocs de type 50."

            Case 57600
                szSSVDescription = "Nombre trop important de groupes de données de type 1610, 1620, 1630, 1710 ou 1720 dans la FSE."
            Case 61441
                szSSVDescription = "Carte professionnel de santé non présente."
            Case 61442
                szSSVDescription = "Carte professionnel de santé bloquée."
            Case 61443
                szSSVDescription = "Code porteur faux."
            Case 61444
                szSSVDescription = "Carte professionnel de santé non valide."
            Case 61445
                szSSVDescription = "Carte professionnel de santé enlevée."
            Case 61446
                szSSVDescription = "Carte professionnel de santé non autorisée."
            Case 61457
                szSSVDescription = "Carte assuré non présente."
            Case 61458
                szSSVDescription = "Carte assuré bloquée."
            Case 61460
                szSSVDescription = "Défaut de personnalisation de la carte Vitale."
            Case 61461
                szSSVDescription = "Carte assuré enlevée."
            Case 61462
                szSSVDescription = "Code du régime d'assurance maladie inscrit sur la carte Vitale non géré par le lecteur."
            Case 61474
                szSSVDescription = "Sécurisation d'une série de lots en cours"
            Case 61475
                szSSVDescription = "Numéro d'immatriculation transmis différent de celui de la carte Vitale."
            Case 61476
                szSSVDescription = "Carte Professionnel de Santé ne correspondant pas à l'operation demandée."
            Case 61477
                szSSVDescription = "Le numéro de situation fournit en entrée ne figure pas sur la carte PS."
            Case 61488
                szSSVDescription = "Erreur du lecteur de cartes à puces."
            Case 61489
                szSSVDescription = "Délai de saisie du code porteur dépassé."
            Case 61490
                szSSVDescription = "Problème de chargement."
            Case 61491
                szSSVDescription = "Version logiciel déjà chargée ou incorrecte."

                'Private ssv
            Case 61695
                szSSVDescription = "Message du lecteur incohérent."
            Case 61696
                szSSVDescription = "Erreur de séquence d'échange lecteur."
            Case 61697
                szSSVDescription = "Nom de ressource inexistant dans le fichier de configuration GALSS.INI ou ressources incompatibles."
            Case 63488
                szSSVDescription = "Paramètres de sortie non alloués."
            Case 63489
                szSSVDescription = "Erreur d'allocation de la zone mémoire en sortie."
            Case 63490
                szSSVDescription = "Format d'un paramètres d'entrée incorrect."
            Case 63491
                szSSVDescription = "Zone mémoire d'entrée non valide."
            Case 63492
                szSSVDescription = "Format du logiciel incorrect."
            Case 63493
                szSSVDescription = "Taille du logiciel incorrect."
            Case 63504
                szSSVDescription = "Erreur de format de zone mémoire d'entrée"


                'Private Error SC
            Case 64256   '0xFB00
                szSSVDescription = "Code labellisation mauvais."
            Case 64257   '0xFB01
                szSSVDescription = "Nom PS non conforme."
            Case 64258   '0xFB02
                szSSVDescription = "Erreur code premier/dernier lot."
            Case 64259   '0xFB03
                szSSVDescription = "Erreur caractéristique regroupement fichier."
            Case 64260   '0xFB04
                szSSVDescription = "Erreur données FSE formatées."
            Case 64261   '0xFB05
                szSSVDescription = "Session sécurisation lot non ouverte."
            Case 64513   '0xFC01
                szSSVDescription = "Erreur caractéristique regroupement fichier."
            Case 64514   '0xFC02
                szSSVDescription = "Erreur N° Centre Informatique."
            Case 64515   '0xFC03
                szSSVDescription = "Erreur caractéristiques émetteur."
            Case 64768   '0xFD00
                szSSVDescription = "Pas d'ARL dans le fichier de retour."
            Case 65023   '0xFDFF
                szSSVDescription = "Contenu du 255ème incorrect ou nombre d'ARL trop important dans le fichier de retour (16 bits uniquement)."
            Case 65024   '0xFE00
                szSSVDescription = "Champ de données incorrect."
            Case 65025   '0xFE01
                szSSVDescription = "Nombre d'ARL dans le fichier de retour supérieur à 999."
            Case 65280
                szSSVDescription = "Le lecteur est en mode de sécurisation des lots en série."

            Case 65535   '0xFFFF
                szSSVDescription = "Fonction inopérante. Pas de cas de simulation initialisé."

            Case Else
                ' Unlisted codes below 36864 get the GALSS prefix, e.g. 300 shows as "Erreur
                ' fonctionnalités GALSS. Erreur : 0x12C"; higher ones show only the hex value.
                If err_Renamed < 36864 Then
                    szSSVDescription = "Erreur fonctionnalités GALSS. Erreur : 0x" & Hex(err_Renamed)
                Else
                    szSSVDescription = "Erreur : 0x" & Hex(err_Renamed)
                End If
        End Select

        Dim errType As String = "Erreur SESAM-Vitale"

        ' bDisplay is a Short used as a condition, so any nonzero value shows the box.
        If (bDisplay) Then
            r = MsgBox(szSSVDescription, buttons, errType)
        End If

        TrapSSVError = err_Renamed

    End Function
    Sub charger_fds_patient()

    End Sub

    Sub charger_sup_assure()
        ' double de la decomposition de la carte vitale
        If benec > 0 Then

        End If
    End Sub

    ''' <summary>
    ''' Returns field 2 of the type-106 period of beneficiary indicebenef that covers the current
    ''' time, or "0" when none does, by calling getsituald140 with typed 0.
    ''' </summary>
    Public Function voirald(ByVal indicebenef As Integer, ByRef ancienald As String, ByRef dernieredate As Date, ByRef dateexecution As Date) As String
        'fonction qui rend les infos droit, pour etre compatible avec la 131
        Return getsituald140(0, indicebenef, dernieredate, 0, dateexecution)
    End Function


    ''' <summary>
    ''' Scans the type-106 periods of beneficiary indicebenef in order and takes the first whose
    ''' start and end enclose Now, both ends included; datexec and dernieredate do not enter the
    ''' test. An empty start counts as a far-past date and an empty end as a far-future one, so open
    ''' periods match. The field returned is typed + 2, so typed 0 gives field 2 and typed 1 field
    ''' 3; with no match the result is "0" for typed 0 and "0100" for any other value.
    ''' </summary>
    Public Function getsituald140(ByRef typed, ByRef indicebenef, ByRef dernieredate, ByRef forcagesiserie, ByRef datexec) As String
        ' recherche la periode cmu valide a la date du jour
        ' typed = 0  type ald
        Dim datetesten As Date
        Dim periodeouv, periodeferm As Date
        Dim i As Short
        Dim nbperccendate As Short
        Dim rendererreur As Boolean

        rendererreur = True

        datetesten = Now
        nbperccendate = VITALE.cbenef(indicebenef).nbpercc
        'test si periode cmu a la date requise
        For i = 1 To nbperccendate

            If VITALE.cbenef(indicebenef).percc(i).Fields(0) = "" Then
                periodeouv = CDate("01/01/1800")
            Else
                ' Dates are turned into JJ/MM/AAAA text and parsed with CDate, which follows the
                ' current culture, so a day-first culture is assumed here.
                periodeouv = CDate(cvdatejjmmaaaa(VITALE.cbenef(indicebenef).percc(i).Fields(0)))
            End If

            If VITALE.cbenef(indicebenef).percc(i).Fields(1) = "199802290000" Then VITALE.cbenef(indicebenef).percc(i).Fields(1) = "199802280000"

            If VITALE.cbenef(indicebenef).percc(i).Fields(1) = "" Then
                periodeferm = CDate("31/12/3999")
            Else
                periodeferm = CDate(cvdatejjmmaaaa(VITALE.cbenef(indicebenef).percc(i).Fields(1)))

            End If
            'si la date a tester est entre les deux
            If periodeouv <= datetesten And periodeferm >= datetesten Then Exit For
        Next i


        ' renvoi des infos si trouvee
        If i <= nbperccendate Then
            ' After an exhausted For loop i equals nbperccendate + 1, so i within range means Exit
            ' For fired on a match; with no period at all the loop never runs, i is 1 and the
            ' default branch is taken.
            getsituald140 = VITALE.cbenef(indicebenef).percc(i).Fields(typed + 2)
            Exit Function   'sortie de fonction avec info cmu trouvee
        Else  'pas de CMU a la date de test
            Select Case typed

                Case 0
                    getsituald140 = "0"
                Case Else
                    getsituald140 = "0100"
            End Select
            Exit Function   'sortie de fonction avec info vide a la date de test

        End If

    End Function
    ''' <summary>
    ''' Reorders a numeric AAAAMMJJ string into JJ/MM/AAAA, ignoring any digits after the 8th;
    ''' non-numeric or shorter input is returned unchanged, which lets callers reject it with
    ''' IsDate.
    ''' </summary>
    Public Function cvdatejjmmaaaa(ByVal dateentree As String) As String
        If (IsNumeric(dateentree) And Len(dateentree) >= 6) Then
            cvdatejjmmaaaa = Mid(dateentree, 7, 2) + "/" + Mid(dateentree, 5, 2) + "/" + Mid(dateentree, 1, 4)
        Else
            cvdatejjmmaaaa = dateentree
        End If
    End Function

    ''' <summary>
    ''' Same lookup as voirald but with typed 1, so the value comes from field 3 of the covering 106
    ''' period, or "0100" when no period covers the current time.
    ''' </summary>
    Public Function voirsitu(ByRef indicebenef As Object, ByRef anciensitu As Object, ByRef dernieredate As Object, ByRef dateexecution As Object) As String
        'différence avec voirald : le type est 1

        Return getsituald140(1, indicebenef, dernieredate, 0, dateexecution)
    End Function
    ''' <summary>
    ''' Decides whether a beneficiary counts as covered without any 108 period. It answers False
    ''' unless the regime is 91 or more, at least one mutuelle block exists and no 108 period was
    ''' read; a quality-06 beneficiary born more than 5844 days before globdatderprest is also
    ''' excluded. Otherwise regimes 91 to 96 qualify, and regime 99 qualifies for centre 609, or for
    ''' centre 613 with fund 281 or 441. E.g. regime "92", one mutuelle, no 108 period and quality
    ''' "01" gives True.
    ''' </summary>
    Public Function casspecialsansperiode(ByRef nbpermut As Object, ByRef nbmut As Object, ByRef regime As Object, ByRef indb As Object) As Boolean
        'renvoie vrai si cas special

        casspecialsansperiode = False
        ' Under Option Strict Off the text codes are converted for numeric comparison, so padded
        ' values such as "91" or "0609" compare as 91 and 609.
        If regime < 91 Then Exit Function
        If nbmut = 0 Then Exit Function
        If nbpermut > 0 Then Exit Function
        If Format(VITALE.benef(indb).Fields(VITALE_QUALITE), "00") = "06" Then
            If IsDate(cvdatejjmmaaaa(VITALE.benef(indb).Fields(VITALE_DATE_NAISSANCE))) = True Then
                ' A birth date that IsDate rejects skips the age test and leaves the beneficiary
                ' in the running.
                If DateDiff(DateInterval.Day, CDate(cvdatejjmmaaaa(VITALE.benef(indb).Fields(VITALE_DATE_NAISSANCE))), globdatderprest) > 5844 Then Exit Function
            End If
        End If

        Select Case regime
            Case 91 To 96
                casspecialsansperiode = True
            Case 99 ' On verifie si il sagit dun ccas, si ccas on a ccms
                If VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = 609 Then casspecialsansperiode = True
                If VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = 281 And VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = 613 Then casspecialsansperiode = True
                If VITALE.assure.Fields(VITALE_CAISSE_GESTIONNAIRE) = 441 And VITALE.assure.Fields(VITALE_CENTRE_GESTIONNAIRE) = 613 Then casspecialsansperiode = True
        End Select

    End Function

    ''' <summary>
    ''' Answers "O" or "N" for complementary rights of beneficiary indicebenef at dateavoir, or
    ''' returns anciensdroits unchanged, according to VITALE_TYPE_LECTURE. EC, HFA and CMU reads use
    ''' casspecialsansperiode, then the 108 periods, then the 109 periods; ORIGINAL keeps the
    ''' previous answer; CI reads period pairs stored inside the beneficiary block; any other value
    ''' also keeps the previous answer. Early results jump to sortiefonctionZ, and an unparsable
    ''' start or end date ends the search with "N" without looking at later periods.
    ''' </summary>
    Public Function voirdroitscomp(ByRef indicebenef As Object, ByRef anciensdroits As Object, ByRef dateavoir As Object) As String
        'fonction recup anciens droits si premier appel
        'vrai si on a pas pu determine les droits (coupure , decalage, absence de couverture
        Dim retour As String
        Dim datestr As String
        Dim debutdate As Date
        Dim findate As Date
        Dim nbperdtns As Short
        Dim tmppos As Short
        Dim tmpdate As Short
        Dim tmpstr As String
        Dim nbperdtsaldcmu As Short
        Dim preninccum As Boolean

        retour = anciensdroits


        If VITALE_TYPE_LECTURE = SORTIELEVITALE.EC Or VITALE_TYPE_LECTURE = SORTIELEVITALE.HFA Or VITALE_TYPE_LECTURE = SORTIELEVITALE.CMU Then

            If casspecialsansperiode(VITALE.cbenef(indicebenef).nbpermutuelle, VITALE.cbenef(indicebenef).nbmutuelle, VITALE.assure.Fields(VITALE_CODE_REGIME), indicebenef) = True Then
                retour = "O"
            Else ' recuperation normale
                ' on lit le 108 et on regarde si une periode couvre la date demandee


                If VITALE.cbenef(indicebenef).nbpermutuelle > 0 Then
                    ' Each 108 period's AAAAMMJJ start and end are rebuilt as JJ/MM/AAAA text and
                    ' checked with IsDate before CDate converts them.
                    For tmpdate = 1 To VITALE.cbenef(indicebenef).nbpermutuelle
                        datestr = Mid(VITALE.cbenef(indicebenef).perdmut(tmpdate).Fields(VITALE_MUT_DEBUTDROITS), 7, 2) + "/" + Mid(VITALE.cbenef(indicebenef).perdmut(tmpdate).Fields(VITALE_MUT_DEBUTDROITS), 5, 2) + "/" + Mid(VITALE.cbenef(indicebenef).perdmut(tmpdate).Fields(VITALE_MUT_DEBUTDROITS), 1, 4)

                        If IsDate(datestr) = False Then
                            retour = "N"
                            GoTo sortiefonctionZ
                        Else 'test si droits valides a la date demandee
                            debutdate = CDate(datestr)

                            datestr = Mid(VITALE.cbenef(indicebenef).perdmut(tmpdate).Fields(VITALE_MUT_FINDROITS), 7, 2) + "/" + Mid(VITALE.cbenef(indicebenef).perdmut(tmpdate).Fields(VITALE_MUT_FINDROITS), 5, 2) + "/" + Mid(VITALE.cbenef(indicebenef).perdmut(tmpdate).Fields(VITALE_MUT_FINDROITS), 1, 4)

                            If IsDate(datestr) = False Then
                                retour = "N"
                                GoTo sortiefonctionZ
                            End If
                            findate = CDate(datestr)

                            ' Start minus dateavoir at most 0 days and end minus dateavoir at
                            ' least 0 days means dateavoir lies in the period, both ends included;
                            ' when dateavoir equals the end date the second DateDiff is 0 and the
                            ' answer is "O".
                            If DateDiff(DateInterval.Day, dateavoir, debutdate) <= 0 And DateDiff(DateInterval.Day, dateavoir, findate) >= 0 Then
                                retour = "O"
                                GoTo sortiefonctionZ
                            End If
                        End If  ' fin test sur dates de debut
                    Next tmpdate

                    If preninccum Then
                    Else
                        retour = "N" ' c est par defaut
                    End If
                Else ' pas de bloc 108
                    ' Without 108 periods the 109 data periods are tried with the same inclusive
                    ' test; with neither kind of period the answer is "N".
                    If VITALE.cbenef(indicebenef).nbdonneescomp > 0 Then
                        'test sur les dates du 109
                        For tmpdate = 1 To VITALE.cbenef(indicebenef).nbdonneescomp


                            datestr = Mid(VITALE.cbenef(indicebenef).donneescomp(tmpdate).Fields(VITALE_COMPL_DEBUTVALID), 7, 2) + "/" + Mid(VITALE.cbenef(indicebenef).donneescomp(tmpdate).Fields(VITALE_COMPL_DEBUTVALID), 5, 2) + "/" + Mid(VITALE.cbenef(indicebenef).donneescomp(tmpdate).Fields(VITALE_COMPL_DEBUTVALID), 1, 4)

                            If IsDate(datestr) = False Then
                                retour = "N"
                                GoTo sortiefonctionZ
                            Else 'test si droits valides a la date demandee
                                debutdate = CDate(datestr)

                                datestr = Mid(VITALE.cbenef(indicebenef).donneescomp(tmpdate).Fields(VITALE_COMPL_FINVALID), 7, 2) + "/" + Mid(VITALE.cbenef(indicebenef).donneescomp(tmpdate).Fields(VITALE_COMPL_FINVALID), 5, 2) + "/" + Mid(VITALE.cbenef(indicebenef).donneescomp(tmpdate).Fields(VITALE_COMPL_FINVALID), 1, 4)

                                If IsDate(datestr) = False Then
                                    retour = "N"
                                    GoTo sortiefonctionZ
                                End If
                                findate = CDate(datestr)

                                If DateDiff(DateInterval.Day, dateavoir, debutdate) <= 0 And DateDiff(DateInterval.Day, dateavoir, findate) >= 0 Then
                                    retour = "O"
                                    GoTo sortiefonctionZ
                                End If
                            End If  ' fin test sur dates de debut
                        Next tmpdate

                        retour = "N"
                        GoTo sortiefonctionZ
                    End If '> 0
                    retour = "N"
                    GoTo sortiefonctionZ
                End If '> 0

            End If 'cas special

        ElseIf VITALE_TYPE_LECTURE = SORTIELEVITALE.ORIGINAL Then

            retour = anciensdroits

        Else

            If VITALE_TYPE_LECTURE = SORTIELEVITALE.CI Then

                ' In CI mode the beneficiary fields hold, at index B =
                ' VITALE_NOMBRE_PERIODES_DROITS_AMO, a count n followed by 2n dates, then at B + 1
                ' + 2n a count m of further periods whose start and end pairs follow. With n = 2,
                ' m sits at B + 5 and the pairs at B + 6/B + 7, B + 8/B + 9 and so on.
                nbperdtns = Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))
                nbperdtsaldcmu = Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO + 1 + (2 * Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO)))))

                ' When m is 0 there is no period to match and the answer is "N".
                If nbperdtsaldcmu = 0 Then
                    retour = "N"
                    GoTo sortiefonctionZ
                End If

                ' tmppos is the first start date, B + 2n + 2, and the loop steps by 2 up to the
                ' last start date, B + 2n + 2m.
                tmppos = CShort(VITALE_NOMBRE_PERIODES_DROITS_AMO + (2 * Val(VITALE.benef(indicebenef).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))) + 1 + 1)
                'recherche si periode non cmu
                For tmpdate = tmppos To tmppos + (2 * nbperdtsaldcmu) - 2 Step 2
                    tmpstr = VITALE.benef(indicebenef).Fields(tmpdate)
                    ' preninccum stays True unless the complementary contract equals
                    ' NO_CONTRAT_CMU or NO_CONTRAT_CMU_BIS, or the beneficiary has quality 06 and
                    ' was born more than 365 × 16 days before now.
                    preninccum = True

                    If VITALE.benef(indicebenef).Fields(VITALE_COMPL_MUTUELLE) = NO_CONTRAT_CMU Or VITALE.benef(indicebenef).Fields(VITALE_COMPL_MUTUELLE) = NO_CONTRAT_CMU_BIS Then  ' test si cmu

                        preninccum = False
                    End If

                    If Format(VITALE.benef(indicebenef).Fields(VITALE_QUALITE), "00") = "06" Then 'test qualite enfant
                        If IsDate(cvdatejjmmaaaa(VITALE.benef(indicebenef).Fields(VITALE_DATE_NAISSANCE))) = True Then
                            If DateDiff(DateInterval.Day, CDate(cvdatejjmmaaaa(VITALE.benef(indicebenef).Fields(VITALE_DATE_NAISSANCE))), Now) > 365 * 16 Then
                                preninccum = False ' test sur la date de naissance
                            End If
                        End If

                    End If

                    If preninccum Then
                        ' While preninccum holds, regime "099" with centre "0609", or centre
                        ' "0613" with fund "281" or "441", answers "O" at once without looking at
                        ' the period dates; regimes "091" to "096" and all others go on to the
                        ' date test.
                        Select Case VITALE.benef(indicebenef).Fields(VITALE_CODE_REGIME)

                            Case "091" To "096"


                            Case "099" ' On verifie si il sagit dun ccas, si ccas on a ccms
                                Select Case Format(Val(VITALE.benef(indicebenef).Fields(VITALE_CENTRE_GESTIONNAIRE)), "0000")
                                    Case "0609"
                                        retour = "O"
                                        GoTo sortiefonctionZ
                                    Case "0613"
                                        If Format(Val(VITALE.benef(indicebenef).Fields(VITALE_CAISSE_GESTIONNAIRE)), "000") = "281" Then
                                            retour = "O"
                                            GoTo sortiefonctionZ
                                        ElseIf Format(Val(VITALE.benef(indicebenef).Fields(VITALE_CAISSE_GESTIONNAIRE)), "000") = "441" Then
                                            retour = "O"
                                            GoTo sortiefonctionZ
                                        End If
                                End Select
                            Case Else
                        End Select
                    End If ' sur le blocage de preninccum

                    ' A start field that cvdatejjmmaaaa cannot turn into a valid date, or that is
                    ' shorter than 8 characters, gives "N".
                    If IsDate(cvdatejjmmaaaa(VITALE.benef(indicebenef).Fields(tmpdate))) = False Then
                        retour = "N"
                        GoTo sortiefonctionZ
                    End If

                    If Len(VITALE.benef(indicebenef).Fields(tmpdate)) < 8 Then
                        retour = "N"
                        GoTo sortiefonctionZ
                    End If

                    datestr = Mid(VITALE.benef(indicebenef).Fields(tmpdate), 7, 2) + "/" + Mid(VITALE.benef(indicebenef).Fields(tmpdate), 5, 2) + "/" + Mid(VITALE.benef(indicebenef).Fields(tmpdate), 1, 4)

                    If IsDate(datestr) = False Then
                        retour = "N"
                        GoTo sortiefonctionZ
                    Else 'test si droits valides a la date demandee
                        debutdate = CDate(datestr)

                        ' The end date is the field right after the start date, and the same
                        ' inclusive test as for 108 periods follows.
                        datestr = Mid(VITALE.benef(indicebenef).Fields(tmpdate + 1), 7, 2) + "/" + Mid(VITALE.benef(indicebenef).Fields(tmpdate + 1), 5, 2) + "/" + Mid(VITALE.benef(indicebenef).Fields(tmpdate + 1), 1, 4)

                        If IsDate(datestr) = False Then
                            retour = "N"
                            GoTo sortiefonctionZ
                        End If

                        findate = CDate(datestr)

                        If DateDiff(DateInterval.Day, dateavoir, debutdate) <= 0 And DateDiff(DateInterval.Day, dateavoir, findate) >= 0 Then
                            retour = "O"
                            GoTo sortiefonctionZ
                        End If
                    End If  ' fin test sur dates de debut
                Next tmpdate
                ' Reached only when no pair covered dateavoir.
                retour = "N"
            End If
        End If
sortiefonctionZ:

        Return retour

    End Function ' voir droits
    ''' <summary>
    ''' Has the calling shape of FISISV_RecupStruct: in 131 reader mode it forwards the call,
    ''' otherwise it serves the blocks stored by StockerStruct140. Index 0 maps to struct140(1), the
    ''' return value is the block's type and pbuf receives the block in the library's text format,
    ''' so SSVBuffer2Bloc reads it as if it came from the card. With nbstruct140 = 3, indices 0 to 2
    ''' are served and index 3 returns -4, the end signal TrapError stays silent on.
    ''' </summary>
    Function MyVerySpecial_RecupStruct(ByVal iIndex As Integer, ByRef pbuf As String, ByVal lbuf As Integer) As Integer
        'Cette fonction appelle soit Fisisv32 soit effectue une conversion simplifiée
        If (ModeLecteurSV = eModeLecteur.eModeLecteur131) Then

            MyVerySpecial_RecupStruct = Fisisv32.FISISV_RecupStruct(iIndex, pbuf, lbuf)
        Else


            'Lecteur 1.40 : on renvoie les structures stockees

            If (iIndex + 1 > nbstruct140) Then
                MyVerySpecial_RecupStruct = -4
                Exit Function
            End If

            MyVerySpecial_RecupStruct = struct140(iIndex + 1).Type
            pbuf = SSVBloc2Buffer(struct140(iIndex + 1))


        End If

    End Function

    ''' <summary>
    ''' Reads structures from index 0 upward until the library returns a value that is not positive,
    ''' and keeps converted copies in struct140 from index 1, counted by nbstruct140. Types 101 and
    ''' 40 become 7-field type-4 blocks, 104 and 41 become type-5 blocks of 16 and 13 fields, and
    ''' other types are read but not stored. tmpBloc is reused, but each branch ReDims its Fields
    ''' into a new array, so blocks already stored keep their own fields.
    ''' </summary>
    Sub StockerStruct140()
        Dim len As Short
        Dim ret As Integer
        Dim tmpstr As String = Space(65000)
        Dim Bloc, tmpBloc As SSVBloc
        ' On charge toutes les structures 101, 104, 40, 41 et on les stocke au format 1.40

        len = 0
        nbstruct140 = 0
        ' Stored blocks from an earlier capture are discarded, so each call starts from an empty
        ' list.
        ReDim struct140(0)

        Do

            tbv = Space(64000)
            ret = Fisisv32.FISISV_RecupStruct(len, tbv, 64000)
            ' len is the structure index and is incremented after each call; the loop ends on the
            ' first call that does not return a positive type.
            len = len + 1

            If ret > 0 Then
                Bloc = SSVBuffer2Bloc(tbv)
                Select Case Bloc.Type
                    Case 101

                        tmpBloc.Type = 4
                        tmpBloc.FieldsCount = 7
                        ReDim tmpBloc.Fields(6)

                        ' Field 0 of the converted insured block is the constant "A"; positions 1
                        ' and 2 take fields 7 and 8 of the 101 block, and position 6 takes field
                        ' 12.
                        tmpBloc.Fields(0) = "A"


                        tmpBloc.Fields(1) = Bloc.Fields(7)
                        tmpBloc.Fields(2) = Bloc.Fields(8)
                        tmpBloc.Fields(3) = Format("#0", Bloc.Fields(9))
                        tmpBloc.Fields(4) = Format("##0", Bloc.Fields(10))
                        tmpBloc.Fields(5) = Format("###0", Bloc.Fields(11))
                        tmpBloc.Fields(6) = Bloc.Fields(12)

                        nbstruct140 = nbstruct140 + 1
                        ReDim Preserve struct140(nbstruct140)
                        struct140(nbstruct140) = tmpBloc

                    Case 104

                        tmpBloc.Type = 5
                        tmpBloc.FieldsCount = 16
                        ReDim tmpBloc.Fields(15)


                        tmpBloc.Fields(0) = Bloc.Fields(0)
                        tmpBloc.Fields(1) = Bloc.Fields(1)
                        tmpBloc.Fields(2) = Bloc.Fields(2)

                        ' Fields 3 to 7 are trimmed, joined with single spaces, cut to 160
                        ' characters and trimmed again, so empty parts leave no blank at the ends
                        ' but can leave double spaces inside, e.g. "A", "" and "B" give "A  B".
                        tmpBloc.Fields(3) = Trim(Left(Trim(Bloc.Fields(3)) & " " & Trim(Bloc.Fields(4)) & " " & Trim(Bloc.Fields(5)) & " " & Trim(Bloc.Fields(6)) & " " & Trim(Bloc.Fields(7)), 160))
                        tmpBloc.Fields(4) = Bloc.Fields(11)
                        tmpBloc.Fields(5) = Bloc.Fields(12)
                        tmpBloc.Fields(6) = Format("#0", Bloc.Fields(13))

                        ' Positions 7 and 8 receive "N" and "0" and positions 9 to 12 stay empty,
                        ' as in the type-41 conversion below.
                        tmpBloc.Fields(7) = "N"
                        tmpBloc.Fields(8) = "0"

                        tmpBloc.Fields(9) = ""
                        tmpBloc.Fields(10) = ""
                        tmpBloc.Fields(11) = ""
                        tmpBloc.Fields(12) = ""


                        ' Fields 8 to 10 of the 104 block go after the common part, at positions
                        ' 13 to 15.
                        tmpBloc.Fields(13) = Bloc.Fields(8)
                        tmpBloc.Fields(14) = Bloc.Fields(9)
                        tmpBloc.Fields(15) = Bloc.Fields(10)

                        nbstruct140 = nbstruct140 + 1
                        ReDim Preserve struct140(nbstruct140)
                        struct140(nbstruct140) = tmpBloc

                    Case 40

                        tmpBloc.Type = 4
                        tmpBloc.FieldsCount = 7
                        ReDim tmpBloc.Fields(6)
                        ' For type 40, fields 2, 3, 4 and 8 feed positions 0, 1, 2 and 6 of the
                        ' type-4 block.
                        tmpBloc.Fields(0) = Bloc.Fields(2)
                        tmpBloc.Fields(1) = Bloc.Fields(3)
                        tmpBloc.Fields(2) = Bloc.Fields(4)
                        tmpBloc.Fields(3) = Format("#0", Bloc.Fields(5))
                        tmpBloc.Fields(4) = Format("##0", Bloc.Fields(6))
                        tmpBloc.Fields(5) = Format("###0", Bloc.Fields(7))
                        tmpBloc.Fields(6) = Bloc.Fields(8)

                        nbstruct140 = nbstruct140 + 1
                        ReDim Preserve struct140(nbstruct140)
                        struct140(nbstruct140) = tmpBloc

                    Case 41

                        tmpBloc.Type = 5
                        tmpBloc.FieldsCount = 13
                        ReDim tmpBloc.Fields(12)
                        ' For type 41, fields 0 to 5 are copied to the same positions.
                        tmpBloc.Fields(0) = Bloc.Fields(0)
                        tmpBloc.Fields(1) = Bloc.Fields(1)
                        tmpBloc.Fields(2) = Bloc.Fields(2)
                        tmpBloc.Fields(3) = Bloc.Fields(3)
                        tmpBloc.Fields(4) = Bloc.Fields(4)
                        tmpBloc.Fields(5) = Bloc.Fields(5)
                        tmpBloc.Fields(6) = Format("#0", Bloc.Fields(6))
                        tmpBloc.Fields(7) = "N"
                        tmpBloc.Fields(8) = "0"
                        tmpBloc.Fields(9) = ""
                        tmpBloc.Fields(10) = ""
                        tmpBloc.Fields(11) = ""
                        tmpBloc.Fields(12) = ""

                        nbstruct140 = nbstruct140 + 1
                        ReDim Preserve struct140(nbstruct140)
                        struct140(nbstruct140) = tmpBloc

                End Select
            End If

        Loop While ret > 0
    End Sub
    ''' <summary>
    ''' Replaces two-character sequences, the UTF-8 bytes of an accented letter read as separate
    ''' characters, with the single letter shown next to each; fourteen lowercase letters are
    ''' listed. Any other sequence, and all other text, is left as it is.
    ''' </summary>
    Public Function Belgium_UTF8_to_ASCII(ByVal p As String) As String
        ' fonction permettant de convertir les caracteres accentues UTF-8

        Dim s As String

        s = p

        s = RemplacerChaine(s, Chr(195) & Chr(169), "é")
        s = RemplacerChaine(s, Chr(195) & Chr(168), "è")
        s = RemplacerChaine(s, Chr(195) & Chr(160), "à")
        s = RemplacerChaine(s, Chr(195) & Chr(185), "ù")
        s = RemplacerChaine(s, Chr(195) & Chr(162), "â")
        s = RemplacerChaine(s, Chr(195) & Chr(170), "ê")
        s = RemplacerChaine(s, Chr(195) & Chr(174), "î")
        s = RemplacerChaine(s, Chr(195) & Chr(180), "ô")
        s = RemplacerChaine(s, Chr(195) & Chr(187), "û")
        s = RemplacerChaine(s, Chr(195) & Chr(164), "ä")
        s = RemplacerChaine(s, Chr(195) & Chr(171), "ë")
        s = RemplacerChaine(s, Chr(195) & Chr(175), "ï")
        s = RemplacerChaine(s, Chr(195) & Chr(182), "ö")
        s = RemplacerChaine(s, Chr(195) & Chr(188), "ü")

        Belgium_UTF8_to_ASCII = s

    End Function
    ''' <summary>
    ''' Replaces every occurrence of ancien in chaine with nouveau, left to right, using a
    ''' case-sensitive binary search. Each match moves the text before it plus nouveau into t and
    ''' the search continues on what follows, so inserted text is never searched again. "abab" with
    ''' "b" replaced by "c": the first match gives t "ac" and s "ab", the second gives "acac" and an
    ''' empty s, then no match appends nothing.
    ''' </summary>
    Public Function RemplacerChaine(ByVal chaine As String, ByVal ancien As String, ByVal nouveau As String) As String
        Dim index As Integer
        Dim s As String
        Dim t As String

        s = chaine
        t = ""

        Do
            index = InStr(s, ancien, CompareMethod.Binary)
            If index <> 0 Then
                t = t & VB.Left(s, index - 1)
                t = t & nouveau
                ' Len(s) - index + 1 - Len(ancien) is exactly the number of characters after the
                ' match; for s "ab", index 2 and a 1-character ancien it is 0.
                s = VB.Right(s, Len(s) - index + 1 - Len(ancien))
            Else
                t = t & s
            End If
        Loop While index > 0

        RemplacerChaine = t

    End Function


End Module
