Partial Module newvidalModule1_declaration

    ''' <summary>
    ''' Each of these one-field structures holds only the Integer handle passed to and from the _XXX
    ''' calls. Giving each kind its own type stops, for example, a Molecule handle from being passed
    ''' where a Route is expected.
    ''' </summary>
    Structure ATC
        Dim internal As Integer
    End Structure

    ''' <summary>
    ''' Carries a 64-bit value as two 32-bit halves. The fields of a VB Structure are laid out in
    ''' declaration order, so low must stay before high. Example: 4294967297 (2^32 + 1) is low = 1,
    ''' high = 1. Both halves are signed Integers, so a low half with all bits set reads as -1.
    ''' </summary>
    Structure Long64
        Dim low As Integer
        Dim high As Integer
    End Structure

    Enum Ammtype
        ''' <summary>
        ''' Enum values cross the native calls as plain numbers, so every member must keep its
        ''' number. Renumbering or inserting a member silently changes what a returned value means.
        ''' In every enum here, -1 sits outside the 0-based range.
        ''' </summary>
        AMMTYPE_JNULL = -1
        AMMTYPE_AMM_EURO = 0
        AMMTYPE_AMM_FRA = 1
        AMMTYPE_ATU_COHORTE = 2
        AMMTYPE_ATU_NOM = 3
        AMMTYPE_IMPORT = 4
        AMMTYPE_OTHER = 5
    End Enum

    Enum AsmrDegree
        ASMRDEGREE_JNULL = -1
        ASMRDEGREE_ASMR_I = 0
        ASMRDEGREE_ASMR_II = 1
        ASMRDEGREE_ASMR_III = 2
        ASMRDEGREE_ASMR_IV = 3
        ASMRDEGREE_ASMR_V = 4
        ASMRDEGREE_UNSPECIFIED = 5
    End Enum

    Enum CompanyType
        COMPANYTYPE_JNULL = -1
        COMPANYTYPE_OWNER = 0
        COMPANYTYPE_HOLDER = 1
        COMPANYTYPE_DISTRIBUTOR = 2
        COMPANYTYPE_SUBSCRIBER = 3
    End Enum

    Enum CompositeType
        COMPOSITETYPE_JNULL = -1
        COMPOSITETYPE_PRODUCT = 0
        COMPOSITETYPE_MOLECULE = 1
        COMPOSITETYPE_ALLERGY = 2
        COMPOSITETYPE_SAUMON = 3
        COMPOSITETYPE_VIDAL = 4
        COMPOSITETYPE_PRECAUTION = 5
        COMPOSITETYPE_WARNING = 6
        COMPOSITETYPE_SIDE_EFFECT = 7
        COMPOSITETYPE_INDICATION = 8
        COMPOSITETYPE_INDICATION_GROUP = 9
        COMPOSITETYPE_CONTRA_INDICATION = 10
    End Enum

    Enum ContraIndicationType
        CONTRAINDICATIONTYPE_JNULL = -1
        CONTRAINDICATIONTYPE_RELATIVE = 0
        CONTRAINDICATIONTYPE_ABSOLUTE = 1
    End Enum

    Enum DispensationPlace
        DISPENSATIONPLACE_JNULL = -1
        DISPENSATIONPLACE_HOSPITAL = 0
        DISPENSATIONPLACE_PHARMACY = 1
        DISPENSATIONPLACE_NOT_HOMOGENEOUS = 2
    End Enum

    Enum DocumentType
        DOCUMENTTYPE_JNULL = -1
        DOCUMENTTYPE_MONO = 0
        DOCUMENTTYPE_IRIS = 1
        DOCUMENTTYPE_SAUMON = 2
        DOCUMENTTYPE_VDF = 3
        DOCUMENTTYPE_MONO_SUPP = 4
        DOCUMENTTYPE_MONO_THERA = 5
        DOCUMENTTYPE_RCP = 6
        DOCUMENTTYPE_VMPFR = 7
        DOCUMENTTYPE_VMPCLASS = 8
        DOCUMENTTYPE_FIT = 9
        DOCUMENTTYPE_PGR = 10
        DOCUMENTTYPE_BUM = 11
        DOCUMENTTYPE_PTT = 12
        DOCUMENTTYPE_RCP_VIDAL = 13
        DOCUMENTTYPE_SNA = 14
        DOCUMENTTYPE_IDD = 15
        DOCUMENTTYPE_ALD = 16
    End Enum

    Enum DoseUnit
        DOSEUNIT_JNULL = -1
        DOSEUNIT_MG = 0
        DOSEUNIT_G = 1
        DOSEUNIT_ML = 2
        DOSEUNIT_MCG = 3
        DOSEUNIT_U = 4
        DOSEUNIT_KU = 5
        DOSEUNIT_MU = 6
        DOSEUNIT_MMOL = 7
    End Enum

    Enum DrugType
        DRUGTYPE_JNULL = -1
        DRUGTYPE_COMMON_NAME_GROUP = 0
        DRUGTYPE_PRODUCT = 1
        DRUGTYPE_PACK = 2
        DRUGTYPE_UCD = 3
        DRUGTYPE_UNKNOWN = 4
        DRUGTYPE_ACCESSORY_RANGE = 5
        DRUGTYPE_BRANDED_PRESCRIBABLE = 6
    End Enum

    Enum DurationType
        DURATIONTYPE_JNULL = -1
        DURATIONTYPE_MINUTE = 0
        DURATIONTYPE_HOUR = 1
        DURATIONTYPE_DAY = 2
        DURATIONTYPE_WEEK = 3
        DURATIONTYPE_MONTH = 4
        DURATIONTYPE_YEAR = 5
    End Enum

    Enum Epp
        EPP_JNULL = -1
        EPP_AGE = 0
        EPP_WEIGHT = 1
        EPP_PREGNANT = 2
        EPP_BREAST_FEEDING = 3
        EPP_CREATIN_CLEARANCE = 4
        EPP_GENDER = 5
    End Enum

    Enum InteractionSeverityType
        INTERACTIONSEVERITYTYPE_JNULL = -1
        INTERACTIONSEVERITYTYPE_TAKE_INTO_ACCOUNT = 0
        INTERACTIONSEVERITYTYPE_PRECAUTION_USE = 1
        INTERACTIONSEVERITYTYPE_DISADVISES_ASSOCIATION = 2
        INTERACTIONSEVERITYTYPE_CONTRAINDICATIONS = 3
    End Enum

    Enum Frequency
        FREQUENCY_JNULL = -1
        FREQUENCY_EXECPTIONAL = 0
        FREQUENCY_FREQUENT = 1
        FREQUENCY_NOT_VERY_FREQUENT = 2
        FREQUENCY_RARE = 3
        FREQUENCY_VERY_RARE = 4
        FREQUENCY_OCCASIONAL = 5
        FREQUENCY_VERY_FREQUENT = 6
        FREQUENCY_ISOLATED_CASES = 7
        FREQUENCY_UNCERTAIN = 8
    End Enum

    Enum GenericType
        GENERICTYPE_JNULL = -1
        GENERICTYPE_GENERIC = 0
        GENERICTYPE_REFERENT = 1
        GENERICTYPE_NULL = 2
    End Enum

    Enum HepaticInsufficiency
        HEPATICINSUFFICIENCY_JNULL = -1
        HEPATICINSUFFICIENCY_NONE = 0
        HEPATICINSUFFICIENCY_MODERATE = 1
        HEPATICINSUFFICIENCY_SEVERE = 2
    End Enum

    Enum LpprServiceType
        LPPRSERVICETYPE_JNULL = -1
        LPPRSERVICETYPE_BUYING = 0
        LPPRSERVICETYPE_RENTING = 1
        LPPRSERVICETYPE_MAINTENANCE = 2
        LPPRSERVICETYPE_REPAIR = 3
        LPPRSERVICETYPE_DELIVERY = 4
        LPPRSERVICETYPE_SERVICE = 5
    End Enum

    Enum ActCode
        ACTCODE_JNULL = -1
        ACTCODE_AAD = 0
        ACTCODE_AAR = 1
        ACTCODE_MAC = 2
        ACTCODE_MAD = 3
        ACTCODE_OPT = 4
        ACTCODE_ORC = 5
        ACTCODE_PA = 6
        ACTCODE_PAN = 7
        ACTCODE_PEX = 8
        ACTCODE_PH1 = 9
        ACTCODE_PH4 = 10
        ACTCODE_PH7 = 11
        ACTCODE_PHN = 12
        ACTCODE_PII = 13
        ACTCODE_VEH = 14
        ACTCODE_PMR = 15
        ACTCODE_ARO = 16
        ACTCODE_GLU = 17
        ACTCODE_PAU = 18
        ACTCODE_PH2 = 19
        ACTCODE_PME = 20
        ACTCODE_TNS = 21
        ACTCODE_VER = 22
        ACTCODE_LEN = 23
        ACTCODE_LUN = 24
        ACTCODE_POC = 25
        ACTCODE_PG7 = 26
        ACTCODE_PDM = 27
        ACTCODE_PMH = 28
        ACTCODE_DVO = 29
    End Enum

    Enum PosologyFrequencyType
        POSOLOGYFREQUENCYTYPE_JNULL = -1
        POSOLOGYFREQUENCYTYPE_THIS_DAY = 0
        POSOLOGYFREQUENCYTYPE_PER_DAY = 1
        POSOLOGYFREQUENCYTYPE_PER_24_HOURS = 2
        POSOLOGYFREQUENCYTYPE_PER_WEEK = 3
        POSOLOGYFREQUENCYTYPE_PER_MONTH = 4
        POSOLOGYFREQUENCYTYPE_PER_YEAR = 5
        POSOLOGYFREQUENCYTYPE_PER_2_DAYS = 6
        POSOLOGYFREQUENCYTYPE_PER_N_HOURS = 7
        POSOLOGYFREQUENCYTYPE_PER_HOUR = 8
        POSOLOGYFREQUENCYTYPE_PER_MINUTE = 9
        ''' <summary>
        ''' These members are matched by number like all the others, so their numbers must stay as
        ''' they are.
        ''' </summary>
        POSOLOGYFREQUENCYTYPE_TYPE_66 = 10
        POSOLOGYFREQUENCYTYPE_TYPE_46 = 11
        POSOLOGYFREQUENCYTYPE_TYPE_44 = 12
    End Enum

    Enum PosologyAlertType
        POSOLOGYALERTTYPE_JNULL = -1
        POSOLOGYALERTTYPE_NO_POSOLOGY_FOR_THIS_PRODUCT = 0
        POSOLOGYALERTTYPE_NO_POSOLOGY_FOR_THESE_INDICATIONS = 1
        POSOLOGYALERTTYPE_NO_POSOLOGY_FOR_THESE_ROUTES = 2
        POSOLOGYALERTTYPE_NO_POSOLOGY_FOR_THIS_PROFILE = 3
        POSOLOGYALERTTYPE_NO_POSOLOGY_FOR_THIS_GENDER = 4
        POSOLOGYALERTTYPE_NO_POSOLOGY_FOR_THIS_WEIGHT = 5
        POSOLOGYALERTTYPE_NO_POSOLOGY_FOR_THIS_AGE = 6
        POSOLOGYALERTTYPE_ONLY_FIXED_POSOLOGIES = 7
        POSOLOGYALERTTYPE_MIXED_POSOLOGIES = 8
        POSOLOGYALERTTYPE_MAX_ABSOLUTE_NUMBER_OF_DOSE = 9
        POSOLOGYALERTTYPE_MAX_USUAL_NUMBER_OF_DOSE = 10
        POSOLOGYALERTTYPE_MIN_USUAL_NUMBER_OF_DOSE = 11
        POSOLOGYALERTTYPE_MAX_NUMBER_OF_DOSE_AT_ONCE = 12
        POSOLOGYALERTTYPE_MAX_ABSOLUTE_ACTIVE_PRINCIPLE_DOSE = 13
        POSOLOGYALERTTYPE_MAX_USUAL_ACTIVE_PRINCIPLE_DOSE = 14
        POSOLOGYALERTTYPE_MIN_USUAL_ACTIVE_PRINCIPLE_DOSE = 15
        POSOLOGYALERTTYPE_MAX_ACTIVE_PRINCIPLE_DOSE_AT_ONCE = 16
        POSOLOGYALERTTYPE_MAX_ABSOLUTE_DURATION = 17
        POSOLOGYALERTTYPE_MAX_USUAL_DURATION = 18
        POSOLOGYALERTTYPE_MIN_ABSOLUTE_DURATION = 19
        POSOLOGYALERTTYPE_MIN_USUAL_DURATION = 20
        POSOLOGYALERTTYPE_PRESCRIPTION_LIMITED_TO_ONE_YEAR = 21
        POSOLOGYALERTTYPE_MAX_FREQUENCY = 22
        POSOLOGYALERTTYPE_MIN_FREQUENCY = 23
        POSOLOGYALERTTYPE_AGE_IGNORED = 24
        POSOLOGYALERTTYPE_RENAL_IMPAIRMENT = 25
        POSOLOGYALERTTYPE_CONTRAINDICATED = 26
        POSOLOGYALERTTYPE_RESERVED_FOR = 27
        POSOLOGYALERTTYPE_IN_EVERY_NOSTRIL = 28
        POSOLOGYALERTTYPE_MULTIPLE_ACTIVE_PRINCIPLES = 29
        POSOLOGYALERTTYPE_DOSE_CHECKING_FOR_RENAL_IMPAIRMENT_NOT_SUPPORTED_YET = 30
        POSOLOGYALERTTYPE_DOSE_CHECKING_FOR_LIVER_IMPAIRMENT_NOT_SUPPORTED_YET = 31
        POSOLOGYALERTTYPE_DOSE_CHECKING_FOR_ELDERLY_IMPAIRMENT_NOT_SUPPORTED_YET = 32
        POSOLOGYALERTTYPE_UNSUPPORTED_UNIT = 33
        POSOLOGYALERTTYPE_DOSE_CHECKING_BY_INDICATION_NOT_SUPPORTED_YET_INDICATIONS_IGNORED = 34
        POSOLOGYALERTTYPE_ONLY_DOSE_CHECKING_BY_DISPENSATION_UNIT_SUPPORTED = 35
        POSOLOGYALERTTYPE_ONLY_DOSE_CHECKING_BY_ACTIVE_PRINCIPLE_SUPPORTED = 36
        POSOLOGYALERTTYPE_CHECK_MAXIMUM_PER_INDICATION = 37
    End Enum

    Enum MarketStatus
        MARKETSTATUS_JNULL = -1
        MARKETSTATUS_AVAILABLE = 0
        MARKETSTATUS_DELETED = 1
        MARKETSTATUS_PHARMACO = 2
        MARKETSTATUS_NEW = 3
        MARKETSTATUS_DELETED_ONEYEAR = 4
        MARKETSTATUS_PHARMACO_ONEYEAR = 5
    End Enum

    Enum ActiveExcipientHomogeneity
        ACTIVEEXCIPIENTHOMOGENEITY_JNULL = -1
        ACTIVEEXCIPIENTHOMOGENEITY_NO_ACTIVE_EXCIPIENT = 0
        ACTIVEEXCIPIENTHOMOGENEITY_ALL_THE_SAME_ACTIVE_EXCIPIENTS = 1
        ACTIVEEXCIPIENTHOMOGENEITY_DIFFERENT_ACTIVE_EXCIPIENTS = 2
    End Enum

    Enum ListType
        LISTTYPE_JNULL = -1
        LISTTYPE_I = 0
        LISTTYPE_II = 1
        LISTTYPE_NARCOTIC = 2
        LISTTYPE_NULL = 3
        LISTTYPE_NOT_HOMOGENEOUS = 4
    End Enum


    ' ---------------------------------------------------------------------------------
    ' Commons Names Groups
    ' ---------------------------------------------------------------------------------
    Structure CommonNameGroupList
        Dim internal As Integer
    End Structure

    Structure CommonNameGroup
        Dim internal As Integer
    End Structure

    Structure AmmTypeList
        Dim internal As Integer
    End Structure

    Structure ActCodeList
        Dim internal As Integer
    End Structure

    Structure AtcList
        Dim internal As Integer
    End Structure

    Structure BreastfeedingList
        Dim internal As Integer
    End Structure

    Structure FrequencyList
        Dim internal As Integer
    End Structure

    Structure DrugTypeList
        Dim internal As Integer
    End Structure

    Structure MarketStatusList
        Dim internal As Integer
    End Structure

    Structure GalenicFormList
        Dim internal As Integer
    End Structure

    Structure GalenicForm
        Dim internal As Integer
    End Structure

    Structure DoseUnitList
        Dim internal As Integer
    End Structure

    Structure EppList
        Dim internal As Integer
    End Structure

    Structure HepaticInsufficiencyList
        Dim internal As Integer
    End Structure

    Structure InteractionSeverityTypeList
        Dim internal As Integer
    End Structure

    Structure DurationTypeList
        Dim internal As Integer
    End Structure

    Structure CompanyTypeList
        Dim internal As Integer
    End Structure

    Structure CompanyCompanyTypeCouple
        Dim internal As Integer
    End Structure

    Structure DispensationPlaceList
        Dim internal As Integer
    End Structure

    Structure GenericTypeList
        Dim internal As Integer
    End Structure

    Structure GenericGroupList
        Dim internal As Integer
    End Structure

    Structure GenericGroup
        Dim internal As Integer
    End Structure

    Structure CompositeTypeList
        Dim internal As Integer
    End Structure

    Structure PosologyAlertTypeList
        Dim internal As Integer
    End Structure

    Structure AsmrDegreeList
        Dim internal As Integer
    End Structure

    Structure GenderList
        Dim internal As Integer
    End Structure

    Structure ListTypeList
        Dim internal As Integer
    End Structure

    Structure LpprServiceTypeList
        Dim internal As Integer
    End Structure

    Structure PackApiFilterList
        Dim internal As Integer
    End Structure

    Structure ContraIndicationTypeCoupleList
        Dim internal As Integer
    End Structure

    Structure ContraIndicationTypeCouple
        Dim internal As Integer
    End Structure

    Structure ItemCompositionsCoupleList
        Dim internal As Integer
    End Structure

    Structure ItemCompositionsCouple
        Dim internal As Integer
    End Structure

    Structure ContraIndicationTypeList
        Dim internal As Integer
    End Structure

    Structure ContraIndicationEPPCoupleList
        Dim internal As Integer
    End Structure

    Structure ContraIndicationEPPCouple
        Dim internal As Integer
    End Structure

    Structure ContraIndicationList
        Dim internal As Integer
    End Structure

    Structure CompositionList
        Dim internal As Integer
    End Structure

    Structure Composition
        Dim internal As Integer
    End Structure

    Structure PosologyFrequencyTypeList
        Dim internal As Integer
    End Structure

    Structure ActiveExcipientHomogeneityList
        Dim internal As Integer
    End Structure

    Structure MoleculeList
        Dim internal As Integer
    End Structure

    Structure Molecule
        Dim internal As Integer
    End Structure

    Structure IndicationList
        Dim internal As Integer
    End Structure

    Structure Indication
        Dim internal As Integer
    End Structure


#Region "newvidal_declaration.h"

    ' Get type of the CompanyCompanyTypeCouple.
    ' \param[in] `instance` the CompanyCompanyTypeCouple.
    ' \return the company type.
    ' \see CompanyType.
    Public Function CompanyCompanyTypeCouple_getCompanyType(ByRef instance As CompanyCompanyTypeCouple) As CompanyType
        ' The number the native call reports is returned as CompanyType. A .NET enum variable can
        ' hold a number with no matching member, so code that switches on the result needs a
        ' branch for that case.
        Return CompanyCompanyTypeCouple_getCompanyType_XXX(instance.internal)
    End Function


    ' Release the memory object for the CompanyCompanyTypeCouple.
    ' \param[in] `instance` the CompanyCompanyTypeCouple.
    Public Sub CompanyCompanyTypeCouple_release(ByRef instance As CompanyCompanyTypeCouple)
        ' The handle is left unchanged in `instance` after this call. Neither this struct nor any
        ' copy of it may be read or released afterwards.
        CompanyCompanyTypeCouple_release_XXX(instance.internal)
    End Sub


    ' Get CompanyCompanyTypeCouple object in array.
    ' \param[in] `list` array of structures CompanyCompanyTypeCoupleList.
    ' \param[in] `Index` index.
    ' \return A CompanyCompanyTypeCouple object.
    Public Function CompanyCompanyTypeCoupleList_getItem(ByRef list As CompanyCompanyTypeCoupleList, ByVal Index As Integer) As CompanyCompanyTypeCouple
        Dim result As CompanyCompanyTypeCouple
        ' Index is handed to the native list with no check here. Keep it within the count from
        ' CompanyCompanyTypeCoupleList_getCount. Because that count is zero on error, a loop
        ' bounded by it makes no getItem call on a failed list.
        result.internal = CompanyCompanyTypeCoupleList_getItem_XXX(list.internal, Index)
        Return result
    End Function


    ' Get number object in the list CompanyCompanyTypeCouple.
    ' \param[in] `list` array of structures CompanyCompanyTypeCoupleList.
    ' \return Number of element (zero if error).
    Public Function CompanyCompanyTypeCoupleList_getCount(ByRef list As CompanyCompanyTypeCoupleList) As Integer
        Return CompanyCompanyTypeCoupleList_getCount_XXX(list.internal)
    End Function


    ' Release the memory object for the list CompanyCompanyTypeCouple.
    ' \param[in] `list` array of structures CompanyCompanyTypeCoupleList.
    Public Sub CompanyCompanyTypeCoupleList_release(ByRef list As CompanyCompanyTypeCoupleList)
        CompanyCompanyTypeCoupleList_release_XXX(list.internal)
    End Sub


    ' Get the identifier of a route.
    ' \param[in] `instance` the route structure.
    ' \return Identifier of the route.
    Public Function Route_getId(ByRef instance As Route) As Integer
        Return Route_getId_XXX(instance.internal)
    End Function


    ' Get the name of a route.
    ' \param[in] `instance` the route structure.
    ' \return Name of the route.
    Public Function Route_getName(ByRef instance As Route) As String
        ' ConvertLongToString turns the value from the native call into the returned String.
        ' Assigning to the function name works the same as Return.
        Route_getName = ConvertLongToString(Route_getName_XXX(instance.internal))
    End Function


    ' Get the parent identifier of a route.
    ' \param[in] `instance` the route structure.
    ' \return Parent Identifier of the route.
    Public Function Route_getParentId(ByRef instance As Route) As Integer
        Return Route_getParentId_XXX(instance.internal)
    End Function


    ' Release the memory object for the Route.
    ' \param[in] `instance` the route structure.
    ' Route_release(void *instance)
    Public Sub Route_release(ByRef instance As Route)
        ' After release the handle stays in `instance`. Do not read the route or release it a
        ' second time through this or a copied struct.
        Route_release_XXX(instance.internal)
    End Sub


    ' Get Route object in array.
    ' \param[in] `list` list of Route.
    ' \param[in] `Index` index.
    ' \return An Route object.
    Public Function RouteList_getItem(ByRef list As RouteList, ByVal Index As Integer) As Route
        Dim result As Route
        result.internal = RouteList_getItem_XXX(list.internal, Index)
        Return result
    End Function


    ' Get number object in the list of Route.
    ' \param[in] `list` list of Route.
    ' \return Number of element (zero if error).
    Public Function RouteList_getCount(ByRef list As RouteList) As Integer
        Return RouteList_getCount_XXX(list.internal)
    End Function


    ' Release the memory object for the list of Route.
    ' \param[in] `list` list of RouteList.
    Public Sub RouteList_release(ByRef list As RouteList)
        ' The list handle is left in `list` after release. getCount or getItem must not be called
        ' on it afterwards.
        RouteList_release_XXX(list.internal)
    End Sub


    ' Get a list of all Routes (Voies d'administration) of a product.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `productId` identifier of the product.
    ' \return list of routes.
    Public Function ProductService_getRoute(ByVal vapi As Integer, ByVal productId As Integer) As RouteList
        Dim result As RouteList
        Dim handle As Integer
        ' vapi is the API instance handle, passed straight through. The new list comes back as a
        ' bare handle. Read it with RouteList_getCount and _getItem, and free it with
        ' RouteList_release once done.
        handle = ProductService_getRoute_XXX(vapi, productId)
        result.internal = handle
        Return result
    End Function


    ' Get a list of all Molecules containing name provided.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `name` search term name of a Molecule
    ' \return list of Molecule.
    Public Function MoleculeService_searchByName(ByVal vapi As Integer, ByVal name As String) As MoleculeList
        Dim result As MoleculeList
        Dim handle As Integer
        ' The search term goes through unchanged. No trimming, case change or empty check happens
        ' here, so an empty name reaches the native search as it is.
        handle = MoleculeService_searchByName_XXX(vapi, name)
        result.internal = handle
        Return result
    End Function


    ' Get a Molecule with a specific identifier.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `moleculeId` Identifier of search a molecule.
    ' \return a molecule.
    Public Function MoleculeService_searchById(ByVal vapi As Integer, ByVal moleculeId As Integer) As Molecule
        Dim result As Molecule
        Dim handle As Integer
        ' A Molecule is returned whatever the native call reports. The wrapper has no not-found
        ' branch, so the caller cannot tell from the type alone whether an id matched.
        handle = MoleculeService_searchById_XXX(vapi, moleculeId)
        result.internal = handle
        Return result
    End Function


    ' Return a list of products searched by its molecule identifier and the type of substance.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `moleculeId` Identifier of the molecule.
    ' \param[in] `substanceType` type of molecule.
    ' \return list of product.
    Public Function ProductService_searchByMoleculeIdAndType(ByVal vapi As Integer, ByVal moleculeId As Integer, ByVal substanceType As substanceType) As ProductList
        Dim result As ProductList
        Dim handle As Integer
        handle = ProductService_searchByMoleculeIdAndType_XXX(vapi, moleculeId, substanceType)
        result.internal = handle
        Return result
    End Function


    ' Get the identifier of an indication.
    ' \param[in] `instance` the indication.
    ' \return identifier of the indication.
    Public Function Indication_getId(ByRef instance As Indication) As Integer
        Return Indication_getId_XXX(instance.internal)
    End Function


    ' Get the name of an indication.
    ' \param[in] `instance` the indication.
    ' \return name of the indication.
    Public Function Indication_getName(ByRef instance As Indication) As String
        ' The name reaches .NET only through ConvertLongToString; the native result is never
        ' exposed directly.
        Indication_getName = ConvertLongToString(Indication_getName_XXX(instance.internal))
    End Function


    ' Release the memory object for the Indication.
    ' \param[in] `instance` the indication.
    Public Sub Indication_release(ByRef instance As Indication)
        Indication_release_XXX(instance.internal)
    End Sub


    ' Get indication object in array.
    ' \param[in] `list` list of indication.
    ' \param[in] `Index` index.
    ' \return An indication object.
    Public Function IndicationList_getItem(ByRef list As IndicationList, ByVal Index As Integer) As Indication
        Dim result As Indication
        result.internal = IndicationList_getItem_XXX(list.internal, Index)
        Return result
    End Function


    ' Get number object in the list indication.
    ' \param[in] `list` list of indication.
    ' \return Number of element (zero if error).
    Public Function IndicationList_getCount(ByRef list As IndicationList) As Integer
        Return IndicationList_getCount_XXX(list.internal)
    End Function


    ' Release the memory object for the list indication.
    ' \param[in] `list` A list of indication.
    Public Sub IndicationList_release(ByRef list As IndicationList)
        IndicationList_release_XXX(list.internal)
    End Sub


    ' Get a list of all IndicationGroupsList containing name provided.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `name` search term name of an indication group.
    ' \return list of indication group.
    Public Function IndicationGroupService_searchByName(ByVal vapi As Integer, ByVal name As String) As newvidalmodule2.IndicationGroupList
        ' The list type belongs to newvidalmodule2, not this module. The handle is stored in its
        ' internal field the same way as every other list here.
        Dim result As newvidalmodule2.IndicationGroupList
        Dim handle As Integer
        handle = IndicationGroupService_searchByName_XXX(vapi, name)
        result.internal = handle
        Return result
    End Function


    ' Get a list of all Indication of an indication group.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `indicationGroupId` identifier of an indication group
    ' \return list of indications.
    Public Function IndicationService_searchByIndicationGroupId(ByVal vapi As Integer, ByVal indicationGroupId As Integer) As IndicationList
        Dim result As IndicationList
        Dim handle As Integer
        handle = IndicationService_searchByIndicationGroupId_XXX(vapi, indicationGroupId)
        result.internal = handle
        Return result
    End Function

    ' Return a list of products (Médicaments) searched by its indication identifier.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `indicationId` identifier of indication.
    ' \return list of products.
    Public Function ProductService_searchByIndicationId(ByVal vapi As Integer, ByVal indicationId As Integer) As ProductList
        Dim result As ProductList
        Dim handle As Integer
        handle = ProductService_searchByIndicationId_XXX(vapi, indicationId)
        result.internal = handle
        Return result
    End Function

    ' Return a list of indications searched by its product identifier.
    ' \param[in] `vapi` vapi The vidal api instance created.
    ' \param[in] `productId` identifier of product.
    ' \return list of indications.
    Public Function IndicationService_searchByProductId(ByVal vapi As Integer, ByVal productId As Integer) As IndicationList
        Dim result As IndicationList
        Dim handle As Integer
        handle = IndicationService_searchByProductId_XXX(vapi, productId)
        ' The product id goes through unchanged. An id with no indications gives whatever list the
        ' native side returns, which is read with the IndicationList functions.
        result.internal = handle
        Return result
    End Function

    ' Return a list of interaction searched by a list of products identifier and an interaction severity type.
    ' \param[in] `vapi` vapi The vidal api instance created.
    ' \param[in] `productIds` productIds an array of product identifiers.
    ' \param[in] `severity` severity of the interaction.
    ' \return object containing a list of `InteractionCouple'.
    Public Function InteractionService_getInteractionCouplesForProductIds(ByVal vapi As Integer, ByVal productIds() As Integer, ByVal severity As InteractionSeverityType) As InteractionResult
        Dim result As InteractionResult
        Dim handle As Integer
        ' UBound gives the highest index, not the element count. For the ids {12, 40, 7} it passes
        ' 2. An array declared with no elements, `Dim ids(-1) As Integer`, passes -1. A Nothing
        ' array makes UBound throw ArgumentNullException, so the native call is never made.
        handle = InteractionService_getInteractionCouplesForProductIds_XXX(vapi, productIds, UBound(productIds), severity)
        result.internal = handle
        Return result
    End Function


    ' Return a list of ATC classes searched by their code.
    ' \param[in] `vapi` vapi The vidal api instance created.
    ' \param[in] `Code` ATC code.
    ' \return list of ATC classes.
    Public Function AtcService_searchByCode(ByVal vapi As Integer, ByVal Code As String) As AtcList
        Dim result As AtcList
        Dim handle As Integer
        ' Code is passed unchanged, with no format or empty check. Whatever the native search does
        ' with a partial or malformed ATC code is what the caller gets.
        handle = AtcService_searchByCode_XXX(vapi, Code)
        result.internal = handle
        Return result
    End Function

    ' Get the coupleList of type Epp and ContraIndication.
    ' \param[in] `instance` a pointer onto a ProductContraIndicationEppList.
    ' \return list of Epp and ContraIndication (ContraIndicationEPPCouple).
    Public Function ProductContraIndicationEppList_getContraIndicationEPPCoupleList(ByRef instance As ProductContraIndicationEppList) As ContraIndicationEPPCoupleList
        Dim result As ContraIndicationEPPCoupleList
        ' Read the contra-indication search through this:
        ' ContraIndicationService_searchByProductsIdsAndEpp returns this instance type. The couple
        ' list it yields is walked with ContraIndicationEPPCoupleList_getCount and _getItem.
        result.internal = ProductContraIndicationEppList_getContraIndicationEPPCoupleList_XXX(instance.internal)
        Return result
    End Function

    ' Release the memory object for a ProductContraIndicationEppList.
    ' \param[in] `instance` pointer onto a ProductContraIndicationEppList.
    Public Sub ProductContraIndicationEppList_release(ByRef instance As ProductContraIndicationEppList)
        ' The handle stays unchanged in `instance`. Any couple list obtained from it should be
        ' read before this call, since this wrapper does nothing to keep it valid.
        ProductContraIndicationEppList_release_XXX(instance.internal)
    End Sub

    ' Get ProductContraIndicationEppList object in array.
    ' \param[in] `list` array ProductContraIndicationEppListList.
    ' \param[in] `Index` index.
    ' \return a ProductContraIndicationEppList object.
    Public Function ProductContraIndicationEppListList_getItem(ByRef list As ProductContraIndicationEppListList, ByVal Index As Integer) As ProductContraIndicationEppList
        ' The index goes unchecked to the native list. Keep it within
        ' ProductContraIndicationEppListList_getCount, which reports zero on error.
        Dim result As ProductContraIndicationEppList
        result.internal = ProductContraIndicationEppListList_getItem_XXX(list.internal, Index)
        Return result
    End Function

    ' Get number of ProductContraIndicationEppList object in the list.
    ' \param[in] `list` pointer onto a ProductContraIndicationEppListList.
    ' \return number of element (zero if error).
    Public Function ProductContraIndicationEppListList_getCount(ByRef list As ProductContraIndicationEppListList) As Integer
        Return ProductContraIndicationEppListList_getCount_XXX(list.internal)
    End Function

    ' Release the memory object for a ProductContraIndicationEppListList.
    ' \param[in] `list` pointer onto a array ProductContraIndicationEppListList.
    Public Sub ProductContraIndicationEppListList_release(ByRef list As ProductContraIndicationEppListList)
        ProductContraIndicationEppListList_release_XXX(list.internal)
    End Sub


    ' Get the ContraIndication object.
    ' \param[in] `instance` pointer onto a ContraIndicationEPPCouple.
    ' \return a ContraIndication object.
    Public Function ContraIndicationEPPCouple_getContraIndication(ByRef instance As ContraIndicationEPPCouple) As ContraIndication
        ' Each couple bundles one contra-indication with its Epp, product and type. All four are
        ' read from the same couple handle, so the couple must still be live when they are read.
        Dim result As ContraIndication
        result.internal = ContraIndicationEPPCouple_getContraIndication_XXX(instance.internal)
        Return result
    End Function

    ' Get the Epp object.
    ' \param[in] `instance` pointer onto a ContraIndicationEPPCouple.
    ' \return a Epp object.
    Public Function ContraIndicationEPPCouple_getEpp(ByRef instance As ContraIndicationEPPCouple) As Epp
        ' Same as the other enum getters: the number comes back as an Epp even if it matches no
        ' member, so callers should allow for an unmatched value.
        Return ContraIndicationEPPCouple_getEpp_XXX(instance.internal)
    End Function

    ' Get the Product object.
    ' \param[in] `instance` pointer onto a ContraIndicationEPPCouple.
    ' \return a Product object.
    Public Function ContraIndicationEPPCouple_getProduct(ByRef instance As ContraIndicationEPPCouple) As product
        Dim result As product
        result.internal = ContraIndicationEPPCouple_getProduct_XXX(instance.internal)
        Return result
    End Function

    ' Get the ContraIndicationType.
    ' \param[in] `instance` pointer onto a ContraIndicationEPPCouple.
    ' \return a ContraIndicationType.
    Public Function ContraIndicationEPPCouple_getType(ByRef instance As ContraIndicationEPPCouple) As ContraIndicationType
        ' The returned value is only RELATIVE or ABSOLUTE if the native side reports 0 or 1. Any
        ' other number still comes back as a ContraIndicationType.
        Return ContraIndicationEPPCouple_getType_XXX(instance.internal)
    End Function

    ' Release the memory object for a ContraIndicationEPPCouple.
    ' \param[in] `instance` pointer onto a ContraIndicationEPPCouple.
    Public Sub ContraIndicationEPPCouple_release(ByRef instance As ContraIndicationEPPCouple)
        ' The struct keeps its handle after the call. Read the contra-indication, Epp, product and
        ' type before releasing.
        ContraIndicationEPPCouple_release_XXX(instance.internal)
    End Sub

    ' Get ContraIndicationEPPCouple object in array.
    ' \param[in] `list` array of pointer ContraIndicationEPPCoupleList.
    ' \param[in] `Index` index.
    ' \return a ContraIndicationEPPCouple object.
    Public Function ContraIndicationEPPCoupleList_getItem(ByRef list As ContraIndicationEPPCoupleList, ByVal Index As Integer) As ContraIndicationEPPCouple
        ' The index is not range-checked here. Bound the loop with
        ' ContraIndicationEPPCoupleList_getCount, which gives zero when the list handle is in
        ' error.
        Dim result As ContraIndicationEPPCouple
        result.internal = ContraIndicationEPPCoupleList_getItem_XXX(list.internal, Index)
        Return result
    End Function

    ' Get number of ContraIndicationEPPCouple object in the ContraIndicationEPPCoupleList.
    ' \param[in] `list` pointer onto a array of ContraIndicationEPPCoupleList.
    ' \return number of element (zero if error).
    Public Function ContraIndicationEPPCoupleList_getCount(ByRef list As ContraIndicationEPPCoupleList) As Integer
        Return ContraIndicationEPPCoupleList_getCount_XXX(list.internal)
    End Function

    ' Release the memory object for a ContraIndicationEPPCoupleList.
    ' \param[in] `list` pointer onto a array of ContraIndicationEPPCoupleList.
    Public Sub ContraIndicationEPPCoupleList_release(ByRef list As ContraIndicationEPPCoupleList)
        ContraIndicationEPPCoupleList_release_XXX(list.internal)
    End Sub

    ' Return a list of contra-indications searched by Product Ids and EPP (Evaluate Patient Profile)
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `productIds` productIds an array of product identifiers.
    ' \param[in] `dateOfBirth` patient's birth date
    ' \param[in] `weight` patient's weight in kg
    ' \param[in] `breastfeeding` patient's breastfeeding
    ' \param[in] `weeksOfAmenorrhoea` patient's week of amenorrhoea
    ' \param[in] `creatinClearance` patient's creatin clearance
    ' \param[in] `gender` patient's gender
    ' \return object containing a list of ProductContraIndicationEppList.
    Public Function ContraIndicationService_searchByProductsIdsAndEpp(ByVal vapi As Integer, ByRef productIds() As Integer, ByVal dateOfBirth As Date, ByVal weight As Integer, ByVal breastfeeding As breastfeeding, ByVal weeksOfAmenorrhoea As Integer, ByVal creatinClearance As Integer, ByVal gender As gender) As ProductContraIndicationEppList
        Dim result As ProductContraIndicationEppList
        Dim handle As Integer
        ' UBound passes the highest index here as well: three product ids pass 2, and a Nothing
        ' array throws before the native call. The patient-profile values are passed across
        ' exactly as received. No range check, unit conversion or default is applied in this
        ' wrapper.
        handle = ContraIndicationService_searchByProductsIdsAndEpp_XXX(vapi, productIds, UBound(productIds), dateOfBirth, weight, breastfeeding, weeksOfAmenorrhoea, creatinClearance, gender)
        result.internal = handle
        Return result
    End Function

    ' Release the memory object for the ContraIndication.
    ' \param[in] `instance` the ContraIndication.
    Public Sub ContraIndication_release(ByRef instance As ContraIndication)
        ' The released handle is not cleared from `instance`. Do not reuse the struct after this
        ' call.
        ContraIndication_release_XXX(instance.internal)
    End Sub



    ' Release the memory object for the list ContraIndication.
    ' \param[in] `list` the ContraIndication list.
    Public Sub ContraIndicationList_release(ByRef list As ContraIndicationList)
        ContraIndicationList_release_XXX(list.internal)
    End Sub


    ' Release the memory object for the ContraIndicationProductCouple.
    ' \param[in] `instance` the ContraIndicationProductCouple.
    Public Sub ContraIndicationProductCouple_release(ByRef instance As ContraIndicationProductCouple)
        ContraIndicationProductCouple_release_XXX(instance.internal)
    End Sub


    ' Release the memory object for the list ContraIndicationProductCouple.
    ' \param[in] `list` the ContraIndicationProductCouple list.
    Public Sub ContraIndicationProductCoupleList_release(ByRef list As ContraIndicationProductCoupleList)
        ContraIndicationProductCoupleList_release_XXX(list.internal)
    End Sub

    ' Tries to load a common name group from its pack identifier. A common name is
    ' a name of the form <molecule1_molecule2_..._moleculeN, dosage unit> if the
    ' dose unit has been specified or <molecule1_molecule2_..._moleculeN> if no
    ' dose unit exists. A common name is used to group products together. For
    ' instance we would like to group Doliprane 500mg and Doliprane 1g
    ' together.
    ' \param[in] `vapi` the vidal api instance created.
    ' \param[in] `packId` the pack unique identifier.
    ' \return NULL is returned if the pack could not be found otherwise a `CommonNameGroup' object loaded with the related common name group.
    Public Function CommonNameGroupService_searchByPackId(ByVal vapi As Integer, ByVal packId As Integer) As CommonNameGroup
        Dim result As CommonNameGroup
        Dim handle As Integer
        ' The handle is stored without any check. Per the comment above, a pack that is not found
        ' gives a null result, so test it before calling CommonNameGroup_getName or
        ' CommonNameGroup_release.
        handle = CommonNameGroupService_searchByPackId_XXX(vapi, packId)
        result.internal = handle
        Return result
    End Function

    ' Get the name of a common name group. The name is a dot separated string for
    ' all grouped substances.
    ' \param[in] `instance` the common name group.
    ' \return a dot separated string of all substances; NULL is returned in case of error.
    Public Function CommonNameGroup_getName(ByRef instance As CommonNameGroup) As String
        ' Per the comment above, the native side can return NULL on error. That value goes to
        ' ConvertLongToString unchanged, with no check here.
        CommonNameGroup_getName = ConvertLongToString(CommonNameGroup_getName_XXX(instance.internal))
    End Function


    ' Release the memory object for the common name group.
    ' \param[in] `instance` the common name group.
    Public Sub CommonNameGroup_release(ByRef instance As CommonNameGroup)
        ' After release, `instance` still holds the old handle, so it must not be passed to
        ' CommonNameGroup_getName again.
        CommonNameGroup_release_XXX(instance.internal)
    End Sub


    ' Get a list of all product (Médicaments) without interaction searched by its identifier.
    ' \param[in] `vapi` The vidal api instance created.
    ' \param[in] `productIds` productIds an array of product identifiers.
    ' \return list of product.
    Public Function ProductService_searchWithoutInteractionsByVidalId(ByVal vapi As Integer, ByRef productIds() As Integer, ByVal vidalId As Integer) As ProductList
        ' productIds is taken ByRef, but this wrapper only reads it. The vidalId goes to the
        ' native search unchanged.
        Dim result As ProductList
        Dim handle As Integer
        ' The count argument follows the same UBound rule: the highest index, so three ids pass 2,
        ' and a Nothing array throws ArgumentNullException first.
        handle = ProductService_searchWithoutInteractionsByVidalId_XXX(vapi, productIds, UBound(productIds), vidalId)
        result.internal = handle
        Return result
    End Function

#End Region

End Module
