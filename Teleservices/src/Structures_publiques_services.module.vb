''' <summary>
''' Types shared by the teleservices (INSi, IMTi, DMTi, APCV) and by the programs that call them.
''' </summary>
Public Module Structures_publiques_services

    Public Delegate Sub BasicCallbackMethode()
    Public Delegate Sub StringCallbackMethode(ByVal valeur As String)
    Public Delegate Sub DMTPrintCallBack(ByVal declaration As DeclarationMT)

    ''' <summary>
    ''' Status of a patient's identity as stored in the StatutIns table (column StatutIns). 1, 4
    ''' and -4 are the statuses of a checked identity.
    ''' </summary>
    Public Enum statutIdentite
        inconnu = 0
        qualifiee = 1
        qualifie = 1
        INS_Qualifiée = 1
        RECUPEREE_QUALIFIEE = 1
        fournie = 2
        IdentiteEnCoursValidation = 3
        certifiee = 4
        VALIDEE_QUALIFIEE = 4
        IdentiteTrouvee = 5
        VIDE_CERTIFIEE = -4
        IdentiteInconnue = -1
        IdentiteInvalide = -2
    End Enum

    ''' <summary>
    ''' State of the last query of the patient's declared doctor (IMTi).
    ''' </summary>
    Public Enum statutIMTType
        nonInterroge = 0
        exec_en_cours = 1
        Execute = 2
        Execute_non_visible = 3
        Erreur = 4
        ERREUR_LECTURE = 5
        erreurBlocante = 6
        IMT_OK = 7
    End Enum

    Public Enum statutIMTResult
        ne_sais_pas = 0
        Medecin_IMT_visible = 1
        Medecin_non_IMT_ou_invisible = 2
    End Enum

    Public Enum imtErreurType
        TS_OK = 0
        TS_ERR_APP = 1
    End Enum

    ''' <summary>State and answer of the last IMTi query, read by the screens that show it.</summary>
    Public statutIMT_exec As statutIMTType = statutIMTType.nonInterroge
    Public statutIMT_result As statutIMTResult = statutIMTResult.ne_sais_pas
    Public erreurIMT As imtErreurType = imtErreurType.TS_OK
    Public texteErreurIMT As String = ""

    Public Enum DeclarationType
        DMT = 0
        CERFA = 1
    End Enum

    ''' <summary>
    ''' Set to test the teleservices without sending: the request is built and saved only, or the
    ''' call is made to fail.
    ''' </summary>
    Public modeSansEnvoiPourGenerationDeTest As Boolean = False
    Public modeEchecPourGenerationDeTest As Boolean = False

    ''' <summary>Type and recipient of the document being sent (DMP, MSSanté), for the send's records.</summary>
    Public typeDocument As String = ""
    Public destinataireDocument As String = ""

    ''' <summary>
    ''' What a teleservice call needs about the patient, taken from the Vitale card or the
    ''' patient record, and how the caller wants the answer.
    ''' </summary>
    Public Class AppelTeleserviceStructure
        Public nirAssure As String = ""
        Public cle_nir_assure As String = ""
        Public nir_beneficiaire As String = ""
        Public cle_nir_beneficiaire As String = ""
        Public dateNaissance As String = ""
        Public rang As String = "1"
        Public nomUsuel As String = ""
        Public nomPatronymique As String = ""
        Public prenom As String = ""
        Public dateCertificationNir As String = ""
        Public codeRegime As String = ""
        Public caisse As String = ""
        Public centre As String = ""
        Public dateReference As Date = Date.Today
        Public useVitale As Boolean
        Public synchrone As Boolean
        Public forcerAppelDuService As Boolean
        Public synchronizingObject As System.ComponentModel.ISynchronizeInvoke
        Public callbackSpecifique As BasicCallbackMethode
    End Class

    ''' <summary>
    ''' One INS of an individual, as returned by the INSi service or read from StatutIns.
    ''' </summary>
    Public Class INS
        Public num_identifiant As String
        Public cle As String
        Public OID As String
        Public statut As statutIdentite = statutIdentite.inconnu
        Public dateVerif As Date

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim autre As INS = TryCast(obj, INS)
            If autre Is Nothing Then Return False
            Return num_identifiant = autre.num_identifiant AndAlso cle = autre.cle AndAlso OID = autre.OID
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return (num_identifiant & cle & OID).GetHashCode()
        End Function
    End Class

    ''' <summary>
    ''' An individual's identity traits with the INS found for them, newest first in ins_histo.
    ''' code and libelle hold the answer code and text of the last INSi call.
    ''' </summary>
    Public Class INDIVIDU_INS
        Public code As String
        Public libelle As String
        Public nom_naissance As String
        Public nom_utilise As String
        Public prenom As String
        Public prenoms As String
        Public sexe As String
        Public DateNaissance As String
        Public LieuNaissance As String
        Public NirIndividu As String
        Public TypeValidation As String
        Public ins_histo As New List(Of INS)

        ''' <summary>
        ''' Same identity traits and same latest INS: nothing important has changed.
        ''' </summary>
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim autre As INDIVIDU_INS = TryCast(obj, INDIVIDU_INS)
            If autre Is Nothing Then Return False
            If fonctionsCommunes.videsinothing(nom_naissance) <> fonctionsCommunes.videsinothing(autre.nom_naissance) Then Return False
            If fonctionsCommunes.videsinothing(prenoms) <> fonctionsCommunes.videsinothing(autre.prenoms) Then Return False
            If fonctionsCommunes.videsinothing(sexe) <> fonctionsCommunes.videsinothing(autre.sexe) Then Return False
            If fonctionsCommunes.videsinothing(DateNaissance) <> fonctionsCommunes.videsinothing(autre.DateNaissance) Then Return False
            If fonctionsCommunes.videsinothing(LieuNaissance) <> fonctionsCommunes.videsinothing(autre.LieuNaissance) Then Return False
            Dim n1 As Integer = If(ins_histo Is Nothing, 0, ins_histo.Count)
            Dim n2 As Integer = If(autre.ins_histo Is Nothing, 0, autre.ins_histo.Count)
            If n1 <> n2 Then Return False
            If n1 > 0 AndAlso Not ins_histo(0).Equals(autre.ins_histo(0)) Then Return False
            Return True
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return (fonctionsCommunes.videsinothing(nom_naissance) & fonctionsCommunes.videsinothing(prenoms)).GetHashCode()
        End Function
    End Class

    ''' <summary>
    ''' A declaration of the patient's regular doctor, sent by DMTi or printed on the CERFA form,
    ''' as saved in the HistoriqueDMT table.
    ''' </summary>
    Public Class DeclarationMT
        Public numDeclaration As String = ""
        Public temps As Date
        Public NIR As String = ""
        Public nom As String = ""
        Public prenom As String = ""
        Public dateNaissance As Date
        Public codeOrganisme As String = ""
        Public nomOrganisme As String = ""
        Public grandRegime As String = ""
        Public typeDeclaration As DeclarationType = DeclarationType.DMT
    End Class

    ''' <summary>
    ''' The patient's declared doctor as the IMTi service returns it.
    ''' </summary>
    Public Class MTstructure
        Public code As String = ""
        Public message As String = ""
        Public temps As Date
        Public Nom As String = ""
        Public Prenom As String = ""
        Public idRPPS As String = ""
        Public idAdeli As String = ""
        Public idPsam As String = ""
        Public numAddresse As String = ""
        Public repetition As String = ""
        Public typeVoie As String = ""
        Public nomVoie As String = ""
        Public complement As String = ""
        Public codePostal As String = ""
        Public commune As String = ""
        Public pays As String = ""
        Public nirBeneficiaire As String = ""
        Public cleBeneficiaire As String = ""
        Public dateBeneficiaire As String = ""
        Public rangBeneficiaire As String = ""
    End Class

    ''' <summary>
    ''' An invoice to sign with the patient's ApCV: amounts, number, the FSE/DRE data and the acts
    ''' (code, amount, date).
    ''' </summary>
    Public Class FactureAPCV
        Public dateFacture As Date
        Public montantFacture As Decimal
        Public montantPaye As Decimal
        Public numeroFacture As String = ""
        Public numeroAMC As String = ""
        Public donneeFSE As Byte()
        Public donneeDRE As Byte()
        Public prest As New List(Of Tuple(Of String, Double, Date))
    End Class

End Module
