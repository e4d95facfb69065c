''' <summary>
''' Rest of the Vitale card data (module structures_publiques_cartevitale, DMP/src/Vitale_declaration.vb).
''' </summary>
Partial Public Module structures_publiques_cartevitale

    ''' <summary>
    ''' Fills the beneficiary slots, so that each PatientVitale(i) can take a card's data.
    ''' </summary>
    Sub New()
        For i As Integer = 0 To PatientVitale.Length - 1
            PatientVitale(i) = New donnpatass
        Next
    End Sub

    Public Enum etatAccident
        pas_d_accident = 0
        accident_de_travail = 1
        accident_de_droit_commun = 2
    End Enum

    ''' <summary>Card format the data were read in.</summary>
    Public Enum TYPELECTURE
        TLTYPE131 = 1
        TLTYPE40 = 2
        TLTYPE131vers140 = 3
    End Enum

    ''' <summary>Beneficiary index used for data that come from the ApCV instead of the card.</summary>
    Public Enum TeletransmissionType
        ApCV = 1
    End Enum

    ''' <summary>Patient number given to CreerPatient when none is known yet.</summary>
    Public Enum TypeTPI
        TypeTPI_INCONNU = 0
    End Enum

    ''' <summary>The insured's address as the last ADRi answer gives it.</summary>
    Public Class ADRInfos
        Public adresse_ligne1 As String = ""
        Public rue As String = ""
        Public codePostal As String = ""
        Public ville As String = ""
    End Class

    Public ADR_infos As New ADRInfos

    ''' <summary>Counter of the Vitale card last read.</summary>
    Public CVcompteur As String = ""
    ''' <summary>True while a Vitale card (or its ApCV) has been read for the current patient.</summary>
    Public vitale_presente As Boolean = False
    ''' <summary>Date at which the complementary rights are checked, unless the caller gives one.</summary>
    Public date_de_reference_AMC As Date = Date.Today
    Public cpsNonTrouvee As Boolean = True
    Public vitaleNonTrouvee As Boolean = True

    ''' <summary>
    ''' Patient traits the newer code reads beside the card's own fields.
    ''' </summary>
    Partial Public Class donnpatass
        Public identPatient As Integer
        Public nomNaissance As String = ""
        Public nomUtilise As String = ""
        Public prenomUtilise As String = ""
        Public sexe As String = ""
        Public cp As String = ""
        Public ville As String = ""
        Public auto_trans_MSS_pat As Boolean = True
        Public auto_trans_MSS_med As Boolean = True
    End Class

    ''' <summary>
    ''' Position of each field in the blocks of a card read in the 1.31 way (or rebuilt so): the
    ''' insured's block, a beneficiary's block, the complementary insurance blocks.
    ''' </summary>
    Public Sub chargerconstcommelirevitale()
        ' assuré
        VITALE_TYPE_IDENTIFICATION = 0
        VITALE_NUMERO_IMMAT = 1
        VITALE_CLE_MATRICULE = 2
        VITALE_CODE_REGIME = 3
        VITALE_CAISSE_GESTIONNAIRE = 4
        VITALE_CENTRE_GESTIONNAIRE = 5
        VITALE_CODE_GESTION = 6
        VITALE_RUF_FAMILLE = 7
        VITALE_SERVICE_AMO = 8
        VITALE_DEBUT_SERVICE_AMO = 9
        VITALE_FIN_SERVICE_AMO = 10
        VITALE_RUF_AMO = 11
        VITALE_NUMERO_SERIE = 12
        VITALE_TYPE_CARTE = 13
        VITALE_DATE_FIN_VALIDITE = 14
        ' bénéficiaire
        VITALE_NOM_USUEL = 0
        VITALE_NOM_PATRO = 1
        VITALE_PRENOM = 2
        VITALE_ADRESSE = 3
        VITALE_ADRESSE2 = 4
        VITALE_ADRESSE3 = 5
        VITALE_ADRESSE4 = 6
        VITALE_ADRESSE5 = 7
        VITALE_DATE_NAISSANCE = 8
        VITALE_RANG_GEMELLAIRE = 9
        VITALE_QUALITE = 10
        VITALE_NIR_CERTIFIE = 11
        VITALE_CLE_NIR_CERTIFIE = 12
        VITALE_DATE_NIR_CERTIFIE = 13
        VITALE_OUVERTURE_DROITS = 14
        VITALE_ALD = 15
        VITALE_SITUATION = 16
        VITALE_COMPL_MUTUELLE = 17
        VITALE_COMPL_OUVERTURE_DROITS = 18
        VITALE_COMPL_GARANTIES = 19
        VITALE_NOMBRE_PERIODES_DROITS_AMO = 20
        VITALE_RUF_DONNEESBENEF = 21
        VITALE_DONNEES_RUF = 22
        VITALE_DONNEES_RUF1 = 23
        VITALE_DONNEES_RUF2 = 24
        VITALE_NO_BLOC_ASSURE = 1
        VITALE_NO_BLOC_BENEFICIAIRE = 2
        VITALE_TYPE_LECTURE = TYPELECTURE.TLTYPE131
    End Sub

    ''' <summary>
    ''' Positions of the fields of the 1.40 rights blocks (AMO periods, complementary insurance).
    ''' </summary>
    Public Sub chargerconstcommedroitsvitaleunquarante()
        VITALE_NOMBRE_PERIODES_DROITS_AMC = 0
        VITALE_NOMBRE_PERIODES_COUVERTURE = 0
        VITALE_MUT_IDENT = 0
        VITALE_MUT_GARANTIES = 1
        VITALE_MUT_INDICTRT = 2
        VITALE_MUT_TYPSERVSTS = 3
        VITALE_MUT_SERVICESSTS = 4
        VITALE_MUT_AIGUILLAGESTS = 5
        VITALE_MUT_DEBUTDROITS = 6
        VITALE_MUT_FINDROITS = 7
        VITALE_COMPL_COMPB2 = 0
        VITALE_COMPL_COMPEDI = 1
        VITALE_COMPL_ADHERENT = 2
        VITALE_COMPL_INDICTRT = 3
        VITALE_COMPL_DEBUTVALID = 4
        VITALE_COMPL_FINVALID = 5
        VITALE_COMPL_ROUTAGE = 6
        VITALE_COMPL_IDENTHOTE = 7
        VITALE_COMPL_DOMAINE = 8
        VITALE_COMPL_AIGUILLAGESTS = 9
        VITALE_COMPL_TYPSERVSTS = 10
        VITALE_COMPL_SERVICESSTS = 11
        VITALE_TYPE_LECTURE = TYPELECTURE.TLTYPE40
    End Sub

End Module
