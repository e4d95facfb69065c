' Holds shared state as public module fields: patient identifiers, DAO recordsets, reader mode,
' timer values and a CPS data structure, plus declarations for functions in two external DLLs.
' conversionmutuelle131140 appends one six-field record to the mutuelle list of the cbenef entry
' at indm and fills it from fields 7 and 8 of the matching benef entry. It then finds the product
' block by counting past the rights periods. initialiserLectureCarteVitale calls
' ServiceCommon.initialiser_carte_vitale with the shared G_resVitale and CVcompteur.
Imports IxraNix.Vitale_declaration

Module Vitale_declaration
    Public oklirevitale As Short
    Public identpatient As Integer
    Public sqlstr As String
    Public indpat As Short
    Public lecturemanuellevitale As Boolean
    Public eccbenvit As Boolean
    Public alsacemoselle As String
    Public identvit As String
    Public tbv As String

    ''' <summary>
    ''' Bounds 0 to 20 give 21 entries.
    ''' </summary>
    Public Patient(20) As donnpatass
    Public enlecturevit As Boolean
    Declare Function Flic32c_VerifLicence Lib "Flic32c.DLL" (ByVal lProduit As Integer, ByVal lModule As Integer, ByVal bDemander As Integer, ByVal bPremiereExecUniquement As Integer) As Integer

    Public timerlongvit As Integer
    Public timercourtvit As Integer
    Public enlecturecps As Boolean
    Public ret As Integer
    Public dyna_patient As DAO.Recordset
    Public snap_patient As DAO.Recordset
    Public noidpat As Integer
    Public l_agepoids As String
    Public l_age As String
    Public l_poids As String
    Public l_saut As String
    Public lecteurunquarante As Boolean
    Public Enum eModeLecteur
        eModeLecteur131
        eModeLecteur140
    End Enum
    Public assurecomp131 As SSVBloc
    Public ModeLecteurSV As eModeLecteur
    ''' <summary>
    ''' The array is declared without bounds, so it must be sized with ReDim before any element is
    ''' used.
    ''' </summary>
    Public struct140() As SSVBloc
    Public nbstruct140 As Short

    Declare Function FISIBE_VersionNumber Lib "FISIBE.DLL" () As Integer

    Declare Function FISIBE_LireCarteSIS Lib "FISIBE.DLL" (ByVal iTypeLecteur As Integer, ByVal pbuf As String, ByVal lbuf As Integer, ByVal lAvecMessages As Integer) As Integer

    Declare Function FISIBE_LireCarteCI Lib "FISIBE.DLL" (ByVal iTypeLecteur As Integer, ByVal pbuf As String, ByVal lbuf As Integer, ByVal lAvecMessages As Integer) As Integer

    Sub conversionmutuelle131140(ByRef indm As Short)
        Dim i As Short
        Dim j As Short
        Dim nbper As Short
        Dim nbprod As Short
        ' The count is raised first, so the ReDim Preserve upper bound equals the new count. The
        ' added entry sits at that index, and earlier entries are kept.
        VITALE.cbenef(indm).nbmutuelle = VITALE.cbenef(indm).nbmutuelle + 1
        ReDim Preserve VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle)
        ' An upper bound of 5 gives six fields, which matches FieldsCount.
        ReDim Preserve VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(5)
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).FieldsCount = 6
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Type = &H6B
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(0) = Format(Trim(VITALE.benef(indm).Fields(7)), "00000000")
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(1) = Trim(VITALE.benef(indm).Fields(8))
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(2) = "32"
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(3) = ""
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(4) = ""
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(5) = ""
        ' When the formatted identifier is seven characters long, it is rebuilt as "0" plus the
        ' trimmed source, so 1234567 becomes 01234567.
        If Len(VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(0)) = 7 Then VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(0) = "0" & Trim(VITALE.benef(indm).Fields(7))

        'gestion code produit
        nbper = Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))
        ' The field at VITALE_NOMBRE_PERIODES_DROITS_AMO holds a period count n, followed by 2n
        ' period fields. The product count therefore sits 1+2n fields after it; with n=2 it is
        ' five fields further on.
        nbprod = Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO + 1 + 2 * Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))))

        If nbprod = 0 Then Exit Sub
        ' j is the index just after the product count, for example the base offset plus 6 when
        ' n=2.
        j = VITALE_NOMBRE_PERIODES_DROITS_AMO + 2 * Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO)) + 1 + 1
        For i = j To j + 2 * nbprod
        Next i
    End Sub
    Sub initialiserLectureCarteVitale()
        Try
            ' A False result returns early. Any exception raised during initialisation is caught
            ' here and is not passed to the caller.
            If Not ServiceCommon.initialiser_carte_vitale(G_resVitale, CVcompteur) Then
                Exit Sub
            End If


        Catch ex As Exception

        End Try
    End Sub
    Public Structure t_CPS
        Dim nomPS As String
        Dim prenomPS As String
        Dim rpps As String
        Dim AM As String
        Dim RAISON_SOCIALE As String
        Dim secteurActivite As String
        Dim identifiant_structure As String
        Dim savoirFaire As String
    End Structure
End Module
