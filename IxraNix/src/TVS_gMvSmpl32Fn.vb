''' <summary>
''' Every entry point binds by name to an export of MvSmpl32.dll. Integer parameters are 32-bit and
''' Short parameters are 16-bit, so the native signatures must match exactly. Export lookup is
''' case-sensitive, which is why many declares carry an Alias that differs from the VB name only in
''' case.
''' </summary>
Module TVS_gMvSmpl32Fn
    '**************************************************************************************************************
    '* Windows NT Declare Statements - All MedicalV: Public Entry Points to VDL                                   *
    '**************************************************************************************************************

    ' VDL_ptr2str renvoyait une chaine inversée avec un buffer de taille fixe (ex: Space(65)).
    ' VDL_ptr2str2 restitue la chaine dans l'ordre initial dans la variable pszBuffer.
    Public Declare Function VDL_ptr2str2 Lib "MvSmpl32.dll" (ByVal lPointeur As Integer, ByVal lOffset As Integer, ByVal lTailleBuffer As Integer, ByRef pszBuffer As String) As Integer

    ' Fonction permettant de connaître la dernière erreur générée par la DLL
    Public Declare Function VDL_GetLastError Lib "MvSmpl32.dll" () As Integer

    ' Initialisation du navigateur de données ou connaissances médicales ( Articles )
    Public Declare Function VDL_ini Lib "MvSmpl32.dll" Alias "VDL_Ini" (ByRef pszChemin As String) As Integer

    ' Fonction permettant de connaître la version de la DLL
    Public Declare Function VDL_version Lib "MvSmpl32.dll" Alias "VDL_Version" () As Integer

    ' Fonction permettant de récupérer la DLL en cas de crash ( ? Probablement uniquement avec NT)
    Public Declare Function VDL_getIntruder Lib "MvSmpl32.dll" Alias "VDL_GetIntruder" () As Integer

    ' Fonction permettant de fermer la DLL médicale (Libération des ressouces)
    ' A l'issue d'un appel à VDL_close, on ne peut plus utiliser les autres primitives VDL_....
    Public Declare Function VDL_close Lib "MvSmpl32.dll" Alias "VDL_Close" () As Integer

    ' Fonction permettant de rechercher un médicament appelée VDL_med ( en VB VDL_med)
    Public Declare Function VDL_med Lib "MvSmpl32.dll" Alias "VDL_Med" (ByRef Terme As String, ByVal TypeQualifiant As Integer, ByRef lTher As String, ByVal TypeIndex As Integer, ByVal TypeChamp As Integer, ByVal TypeProduit As Integer) As Integer

    ' Remarque : En VB : VDL_Med(Chaîne rech(Comme qu'on veut)
    '                       ,Qualif(A choisir dans la liste)
    '                       ,0      -> TER_FIC
    '                       ,0      -> ,0 toujours à 0
    '                       ,0      -> Recherche sur médicament
    '                       ,2      -> : XXCBMUL_MEDICAMENTS_Produit = VIDAL  => Seul médicament pour l'instant (Rapidité)

    ' Fonction permettant de rechercher un CIP à partir d'un nom de produit (paramétrage enregistré)
    Public Declare Function VDL_gen Lib "MvSmpl32.dll" Alias "VDL_Gen" (ByRef pszUnCip As String) As Integer

    ' Fonction permettant de rechercher le groupe générique d'un cip identifié par un MED : pszCodeGroupe indique le groupe
    Public Declare Function VDL_GetGenGroupCIPs Lib "MvSmpl32.dll" (ByRef pszCodeGroupe As String) As Integer

    ' Fonction permettant de rechercher le groupe DCI d'un cip identifié par un MED : pszODS indique le groupe DCI
    Public Declare Function VDL_GetDCIGroupCIPs Lib "MvSmpl32.dll" (ByRef pszODS As String) As Integer

    ' Fonction permettant d'avoir les CIs contre indiqués pour un médicament
    Public Declare Function VDL_iam3 Lib "MvSmpl32.dll" Alias "VDL_Iam3" (ByRef pszID_Classe As String) As Integer ' retourne le nb de contre indication liées

    ' Pour avoir la liste des classes associées à un médicament
    Public Declare Function VDL_qualif Lib "MvSmpl32.dll" Alias "VDL_Qualif" (ByRef szRecherche As String, ByVal TypeQualifiant As Integer, ByVal TypeIndex As Integer, ByVal TypeProduit As Integer) As Integer ' Retourne le Nombre de Sous Classes trouvées

    ' Fonction permettant d'avoir toutes la liste des classes de médicament
    Public Declare Function VDL_qualifFull Lib "MvSmpl32.dll" Alias "VDL_QualifFull" (ByVal TypeQualifiant As Integer) As Integer

    ''' <summary>
    ''' Without an Alias, the export is looked up by this exact spelling, so renaming the VB
    ''' function breaks the binding.
    ''' </summary>
    Public Declare Function VDL_GetGIs Lib "MvSmpl32.dll" (ByRef pszFind As String) As Integer

    ' Permet de récupérer tous les groupes Génériques d'un cip
    Public Declare Function VDL_GetGenGroups Lib "MvSmpl32.dll" (ByRef pszFind As String) As Integer

    ' Permet de récupérer tous les groupes DCI d'un cip
    Public Declare Function VDL_GetDCIGroups Lib "MvSmpl32.dll" (ByRef pszFind As String) As Integer

    ''' <summary>
    ''' A ByRef String in a Declare is passed as a VB by-reference string. The DLL may overwrite the
    ''' characters in place, but the string's length cannot grow.
    ''' </summary>
    Public Declare Function VDL_GetGenGroupsAndDCIGroups Lib "MvSmpl32.dll" (ByRef pszFind As String) As Integer

    ''' <summary>
    ''' lClassif is passed by value after the identifier, matching VDL_classifByLib below.
    ''' </summary>
    Public Declare Function VDL_classifByID Lib "MvSmpl32.dll" Alias "VDL_ClassifByID" (ByRef pszIdentifiant As String, ByVal lClassif As Integer) As Integer

    ' Recupere les groupes génériques d'un terme trouvé via son libellé
    Public Declare Function VDL_classifByLib Lib "MvSmpl32.dll" Alias "VDL_ClassifByLib" (ByRef pszLibelle As String, ByVal lClassif As Integer) As Integer

    ' Recupere les ODS Sous Classes d'un terme trouvé via son type de qualifiant
    Public Declare Function VDL_sousClasse Lib "MvSmpl32.dll" Alias "VDL_SousClasse" (ByRef pszNiveau As String, ByVal lQualif As Integer) As Integer

    ''' <summary>
    ''' These VDL_ lookups have the same single-string shape as the HMK_ functions further down.
    ''' They are still separate exports, so switching families changes which native routine runs.
    ''' </summary>
    Public Declare Function VDL_GIToIndics Lib "MvSmpl32.dll" (ByRef pszODSgi As String) As Integer
    Public Declare Function VDL_IndicToGIs Lib "MvSmpl32.dll" (ByRef pszODSin As String) As Integer
    Public Declare Function VDL_GIToGIs Lib "MvSmpl32.dll" (ByRef pszODSgi As String) As Integer
    Public Declare Function VDL_CIMToGIs Lib "MvSmpl32.dll" (ByRef pszIdCIM As String) As Integer
    Public Declare Function VDL_GIToCIMs Lib "MvSmpl32.dll" (ByRef pszODSgi As String) As Integer
    Public Declare Function VDL_CIMToCIs Lib "MvSmpl32.dll" (ByRef pszIdCIM As String) As Integer
    Public Declare Function VDL_CIToCIMs Lib "MvSmpl32.dll" (ByRef pszCIcode As String) As Integer

    ''' <summary>
    ''' Both strings are by reference, so either one may come back modified.
    ''' </summary>
    Public Declare Function VDL_GetDCIGroupTheras Lib "MvSmpl32.dll" (ByRef pszODS As String, ByRef pszGroupType As String) As Integer
    ''' <summary>
    ''' Unlike most declares here, the by-value field type comes before the string. Declare binds
    ''' positionally, so swapping the order would pass the wrong values.
    ''' </summary>
    Public Declare Function VDL_desc Lib "MvSmpl32.dll" Alias "VDL_Desc" (ByVal lTypeChamp As Integer, ByRef pszPointeurs As String) As Integer

    ''' <summary>
    ''' The CIP list is passed by reference. Any output written into it is limited to the length of
    ''' the string the caller passed in.
    ''' </summary>
    Public Declare Function VDL_cip Lib "MvSmpl32.dll" Alias "VDL_Cip" (ByRef pszListeCIP As String) As Integer
    ''' <summary>
    ''' There is no Alias, so the export name must be exactly VDL_ptr.
    ''' </summary>
    Public Declare Function VDL_ptr Lib "MvSmpl32.dll" (ByRef ListePointeurs As String) As Integer

    ''' <summary>
    ''' The CIP list is passed by reference like the other list lookups.
    ''' </summary>
    Public Declare Function VDL_MedToCIs Lib "MvSmpl32.dll" (ByRef pszListeCIP As String) As Integer

    ''' <summary>
    ''' Only VDL_iamInfo needs an Alias here. The next three rely on their VB names matching the
    ''' exports.
    ''' </summary>
    Public Declare Function VDL_iamInfo Lib "MvSmpl32.dll" Alias "VDL_IamInfo" (ByRef pszCodeCIP As String) As Integer
    Public Declare Function VDL_MedToSubs Lib "MvSmpl32.dll" (ByRef CodeCIP As String) As Integer
    Public Declare Function VDL_MedToExcips Lib "MvSmpl32.dll" (ByRef CodeCIP As String) As Integer
    ''' <summary>
    ''' VDL_GetCompo takes a single CIP by reference, with the same shape as VDL_MedToSubs and
    ''' VDL_MedToExcips.
    ''' </summary>
    Public Declare Function VDL_GetCompo Lib "MvSmpl32.dll" (ByRef pszCodeCIP As String) As Integer

    '* Permet de récupérer les classes d'un CIP sous forme de pointeurs *
    '* Code CIP ( ou CIS )                                              *
    Public Declare Function VDL_GetClasses Lib "MvSmpl32.dll" (ByRef pszCodeProduit As String, ByVal TypeQualifiant As Integer) As Integer

    '* Permet de récupérer les voies d'administration d'un CIP indiqué sous forme de pointeurs *
    Public Declare Function VDL_voieAdmi Lib "MvSmpl32.dll" Alias "VDL_VoieAdmi" (ByRef CodeCIP As String) As Integer

    '* Permet de récupérer les codes indications d'un médicament    *
    Public Declare Function VDL_MedToIndics Lib "MvSmpl32.dll" (ByRef pszCIP As String) As Integer

    ''' <summary>
    ''' The CIP is passed by reference, with the same shape as VDL_MedToIndics above.
    ''' </summary>
    Public Declare Function VDL_MedToGIs Lib "MvSmpl32.dll" (ByRef pszCIP As String) As Integer

    ''' <summary>
    ''' These three group lookups take one CIP by reference and return an Integer.
    ''' </summary>
    Public Declare Function VDL_GetCIPDCIGroup Lib "MvSmpl32.dll" (ByRef pszCIP As String) As Integer
    Public Declare Function VDL_GetCIPGenGroup Lib "MvSmpl32.dll" (ByRef pszCIP As String) As Integer
    Public Declare Function VDL_GetCIPGenGroupOrDCIGroup Lib "MvSmpl32.dll" (ByRef pszCIP As String) As Integer
    ''' <summary>
    ''' The Alias changes only the case of the export name.
    ''' </summary>
    Public Declare Function VDL_therUni Lib "MvSmpl32.dll" Alias "VDL_TherUni" (ByRef pszCIP As String) As Integer

    '* Permet de récupérer les infos texte d'un médicament      *
    Public Declare Function VDL_Doc Lib "MvSmpl32.dll" (ByRef pszUnCip As String, ByVal lUnFondDoc As Integer, ByVal lUneRubrique As Integer) As Integer

    ''' <summary>
    ''' lNiveauGravite is passed by value first, followed by the single CIP, then the CIP list.
    ''' </summary>
    Public Declare Function VDL_iam1 Lib "MvSmpl32.dll" Alias "VDL_Iam1" (ByVal lNiveauGravite As Integer, ByRef pszCodeCIP As String, ByRef pszListeCIP As String) As Integer

    ''' <summary>
    ''' This is the same as VDL_iam1 without the single CIP. VDL_iam2a below has an identical
    ''' parameter shape but is a separate export.
    ''' </summary>
    Public Declare Function VDL_iam2 Lib "MvSmpl32.dll" Alias "VDL_Iam2" (ByVal lNiveauGravite As Integer, ByRef pszListeCIP As String) As Integer

    ''' <summary>
    ''' Both the class identifier and the CIP list are passed by reference.
    ''' </summary>
    Public Declare Function VDL_sansIamViaThera Lib "MvSmpl32.dll" Alias "VDL_SansIamViaThera" (ByRef Id_Classe As String, ByRef ListeCIP As String) As Integer
    'Identique à VDL_SansIamViaThera mais pointeur d'indications en entrée
    Public Declare Function VDL_SansIamViaIndic Lib "MvSmpl32.dll" (ByRef pszODSin As String, ByRef ListeCIP As String) As Integer

    ''' <summary>
    ''' lParamNr is passed by value as a 32-bit integer.
    ''' </summary>
    Public Declare Function Hmk_OVPparam Lib "MvSmpl32.dll" (ByRef pszFnName As String, ByVal lParamNr As Integer) As Integer

    ' Permet de récupérer le texte d'un code
    Public Declare Function Hmk_OVPgetTextCode Lib "MvSmpl32.dll" (ByRef pszCollection As String, ByRef pszCle As String) As Integer

    ''' <summary>
    ''' The error code is passed by value. VDL_GetLastError returns a value of the same Integer
    ''' type.
    ''' </summary>
    Public Declare Function VDL_GetTextError Lib "MvSmpl32.dll" (ByVal CodeErreur As Integer) As Integer

    'Retourne le nombre de Cip présents dans Id_ClasseIAM (taille de la liste de pointeurs)
    Public Declare Function VDL_nbOfCip Lib "MvSmpl32.dll" () As Integer

    'Permet de récupérer les codes CIs  d'un médicament    * Contre Indications        *
    Public Declare Function VDL_iam3a Lib "MvSmpl32.dll" (ByRef Id_ClasseIAM As String) As Integer

    'Fonctions de base
    Public Declare Function HMK_getGI Lib "MvSmpl32.dll" (ByRef pszTermeRech As String) As Integer
    ''' <summary>
    ''' The exports use the HMK_ prefix in upper case. The Hmk_ declares elsewhere are spelled
    ''' differently and bind to differently spelled exports.
    ''' </summary>
    Public Declare Function HMK_GIToIndic Lib "MvSmpl32.dll" (ByRef pszODSgi As String) As Integer
    Public Declare Function HMK_IndicToGI Lib "MvSmpl32.dll" (ByRef pszODSin As String) As Integer
    Public Declare Function HMK_GIToGI Lib "MvSmpl32.dll" (ByRef pszODSgi As String) As Integer
    Public Declare Function HMK_CIMToGI Lib "MvSmpl32.dll" (ByRef pszIdCIM As String) As Integer
    Public Declare Function HMK_GIToCIM Lib "MvSmpl32.dll" (ByRef pszODSgi As String) As Integer
    ' Retourne les CIs dont le code exterieur est au format CIM
    Public Declare Function HMK_CIMToCI Lib "MvSmpl32.dll" (ByRef pszIdCIM As String) As Integer
    ''' <summary>
    ''' The code is passed by reference, matching VDL_CIToCIMs.
    ''' </summary>
    Public Declare Function HMK_CIToCIM Lib "MvSmpl32.dll" (ByRef pszCIcode As String) As Integer

    'Pour avoir la liste des classes associées à un produit
    Public Declare Function HMK_GetClasses Lib "MvSmpl32.dll" (ByRef CodeProduit As String, ByVal TypeQualifiant As Integer) As Integer

    'Affiche l'écran Monographie d'un médicament
    Public Declare Function VDL_docForCip Lib "MvSmpl32.dll" (ByRef unCIP As String, ByVal unFondDoc As Integer) As Integer

    ''' <summary>
    ''' This has the same parameters as VDL_Doc, in the same order.
    ''' </summary>
    Public Declare Function Hmk_Doc Lib "MvSmpl32.dll" (ByRef pszUnCip As String, ByVal lUnFondDoc As Integer, ByVal lUneRubrique As Integer) As Integer

    ' Affiche l'écran Monographie d'un médicament
    Public Declare Function VDL_viewDoc Lib "MvSmpl32.dll" (ByVal hWnd As Integer, ByRef pszUnCip As String, ByVal lUnFondDoc As Integer, ByVal lUneRubrique As Integer, ByVal x As Short, ByVal y As Short, ByVal CX As Short, ByVal CY As Short) As Integer
    ''' <summary>
    ''' No handle or CIP is passed, so any choice of which view to delete can only come from state
    ''' held inside the DLL.
    ''' </summary>
    Public Declare Function VDL_deleteDoc Lib "MvSmpl32.dll" () As Integer
    ''' <summary>
    ''' CX and CY are 16-bit. A size above 32767 cannot be converted, and CShort throws an
    ''' OverflowException for it.
    ''' </summary>
    Public Declare Function VDL_resizeDoc Lib "MvSmpl32.dll" (ByVal CX As Short, ByVal CY As Short) As Integer
    ''' <summary>
    ''' This takes no arguments and acts on state held by the DLL.
    ''' </summary>
    Public Declare Function VDL_printDoc Lib "MvSmpl32.dll" () As Integer
    ''' <summary>
    ''' NiveauGravite is passed by value before the CIP list, as in VDL_iam2.
    ''' </summary>
    Public Declare Function VDL_iam2a Lib "MvSmpl32.dll" (ByVal NiveauGravite As Integer, ByRef ListeCIP As String) As Integer

    ''' <summary>
    ''' The mixed-case spelling "medTo" must match the export exactly, because there is no Alias.
    ''' </summary>
    Public Declare Function HMK_medToIndic Lib "MvSmpl32.dll" (ByRef pszCIP As String) As Integer
    Public Declare Function HMK_medToGI Lib "MvSmpl32.dll" (ByRef pszCIP As String) As Integer

    ' Pour avoir les posologies de ce produit
    Public Declare Function VDL_GetCipPoso Lib "MvSmpl32.dll" (ByRef pszCIP As String, ByRef pszODSindic As String, ByVal lAge As Integer, ByRef pszUage As String, ByVal lPoidsGr As Integer, ByRef pszSexe As String, ByRef pszTerrain As String) As Integer

End Module
