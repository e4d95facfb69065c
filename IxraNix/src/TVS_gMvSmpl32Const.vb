Option Strict Off
Option Explicit On

Module TVS_gMvSmpl32Const
	'--- Modes d'affichage de l'alerte Allaitement ---
	Public Const G_AprendreEnCompte As Short = 2
	Public Const G_PrecautionEmploi As Short = 4
	Public Const G_AssociationDeconseillee As Short = 6
	Public Const G_ContreIndication As Short = 8
	
	'--- Mode d'affichage de la tarification (TVS_TarifModeGet et TVS_TarifModeSet) ---
	Public Const C_Aucun As Short = 0 'Pas de tarification
	Public Const C_Reduit As Short = 1 'Affichage réduit
	Public Const FormeGalenique As Short = 2 'Affichage de la forme galénique en abrégé
	Public Const C_Hopital As Short = 3 'Tarif hopitaux
	Public Const C_Prix As Short = 4 'Tarification classique
	Public Const C_Descriptif As Short = 5 'Tarification classique avec descriptif
	
	'--- Mode d'affichage CIS (TVS_ModeAffichageCIS) ---
	Public Const I_Direct As Short = 0 '--- CIS Direct	---
	Public Const I_Etendu As Short = 1 '--- CIS Complet	---
	Public Const I_MiniDirect As Short = 2 '--- CIS Allégé Direct	---
	Public Const I_MiniEtendu As Short = 3 '--- CIS Mini-Complet	---
	''' <summary>
	''' I_Complet equals I_Etendu and I_Minimum equals I_MiniDirect. A Select Case cannot list both
	''' names of a pair, and a stored value does not show which name was used.
	''' </summary>
	Public Const I_Complet As Short = 1
	Public Const I_Minimum As Short = 2
	
	'--- Document de prescription (TVS_DocPres) ---
	Public Const D_GuideNational As Short = 0
	Public Const D_VidalParticulier As Short = 1
	Public Const D_Vidal As Short = 2
	
	'--- Rubriques (N° de n'importe quelle rubrique) ---
	Public Const R_Toutes As Short = 0 '--- Toutes les rubriques ---
	Public Const R0_CI As Short = 1
	Public Const R_Composition As Short = 2
	Public Const R_EffetsInd As Short = 3
	Public Const R_MiseEnGarde As Short = 4
	Public Const R_Grossesse As Short = 5
	Public Const R_Indications As Short = 6
	Public Const R_Interactions As Short = 7
	Public Const R_Posologie As Short = 8
	Public Const R_Formes As Short = 9
	Public Const R_RMO As Short = 10
    ''' <summary>
    ''' R_CI is a shared variable, not a constant. It stays 0, the same value as R_Toutes, until
    ''' something assigns it. R0_CI is always 1.
    ''' </summary>
    Public R_CI As Integer

    '--- mode d'affichage des caractéristiques hopitalières des produits
    Public Const H_ResHop As Short = 0 '---Restriction hospitaliere---
    Public Const H_IniHop As Short = 1 '---Hospitalier initiative----
    Public Const H_IniHopAR As Short = 2 '---Hospitalier initiative avec renouvelement----

    Public Const J_Ok As Short = 0
	Public Const J_Supprime As Short = 1
	Public Const J_Vigilence As Short = 2
	
	'''''''''''''''''''''''''''''''''''
	' CODES D'ERREUR D'INITIALISATION'
	'''''''''''''''''''''''''''''''''''
	
	Public Const INI_BASE_ERR As Short = 0 '---Il y a au moins une erreur---
	''' <summary>
	''' In this family 0 means failure and 1 means success. That is the reverse of ERR_OK = 0 below,
	''' so check a result only against the family it came from.
	''' </summary>
	Public Const INI_TVS_OK As Short = 1 '---Pas d'erreur---
	''' <summary>
	''' Each date error is the negative of its success code: -1 against 1 here, and -8 against 8 on
	''' the CD-ROM side.
	''' </summary>
	Public Const INI_TVS_DATEINVALIDE As Short = - 1 '---TVS_DateFormat invalide---
	Public Const INI_VCD_OK As Short = 8 ' Mini Vidal CD-Rom OK
	Public Const INI_VCD_DATEINVALIDE As Short = - 8 ' Mini Vidal CD-Rom Invalide
	Public Const INI_TVS_FINDEMO As Short = - 101 ' Problème de DEMO Covima
	
	Public Const INI_TVS_FULLACCESS As Short = - 1004 ' Licence incompléte
	Public Const INI_TVS_LICENCE As Short = - 1008 ' Problème de LICENCE
	Public Const INI_TVS_LOCK As Short = - 1016 ' Problème de LOCKER
	Public Const INI_TVS_LOAD As Short = - 1003 ' Mauvaise version des DLL
	Public Const INI_TVS_SERVER As Short = - 1014 ' Serveur non reconnu
	
	'''''''''''''''''''''''''''''''''''
	' QUESTIONS                       '
	'''''''''''''''''''''''''''''''''''
	
	Public Const Q_Nom As Short = 1 '--	Recherche par nom	--
	Public Const Q_Substance As Short = 2 '--	Recherche par substance	--
	Public Const Q_Classe As Short = 3 '--	Recherche par classe thérapeutique--
	Public Const Q_Labo As Short = 4 '--	Recherche par laboratoire	--
	Public Const Q_Tous As Short = 5 '--	Tous les médicaments	--
	Public Const Q_Cip As Short = 6 '--	Recherche par code CIP	--
	Public Const Q_Excipient As Short = 7 '--	Recherche par excipient à effet notoire	--
	Public Const Q_Ci As Short = 8 '--	Recherche par indication thérapeutique
								'	involontaire	--
	Public Const Q_Hopital As Short = 9 '--	Recherche par caractéristique hospitaliere	--
	Public Const Q_CodeMarche As Short = 10 '--	Recherche par code marché	--
	Public Const Q_RMO As Short = 11 '--	Recherche par système d'homologation	--
	Public Const Q_CodeDopant As Short = 12 '--	Recherche par stupéfiant ou liste I	--
	Public Const Q_Voie As Short = 13 '--	Recherche par voie d'administration	--
	Public Const Q_FormeGal As Short = 14 '--	Recherche par forme galénique	--
	Public Const Q_CodeRem As Short = 15 '--	Recherche par taux de remboursement	--
	Public Const Q_CodeGenerique As Short = 16 '--	Recherche par code génériques	--
	Public Const Q_Collectivite As Short = 17 '--	Recherche par code collectivité	--
	Public Const Q_Duree As Short = 18 '--	Recherche par durée de conservation	--
	Public Const Q_Liste As Short = 19 '--	Recherche par abbréviation liste	--
	Public Const Q_Categorie As Short = 20 '--	Recherche par catégorie	--
	Public Const Q_NomReduit As Short = 21 '--	Recherche par nom réduit	--
	Public Const Q_Monograhie As Short = 22 '--	Recherche par monographie	--
	Public Const Q_Composition As Short = 23 '--	Recherche par composition	--
	Public Const Q_ClassifSemp As Short = 24 '--	Recherche par classification SEMP	--
	Public Const Q_Saumon As Short = 25 '--	Recherche par présence dans guide saumon	--
	''' <summary>
	''' No search kind uses 26, so a loop from Q_Nom to Q_CIM10 reaches one value that has no name.
	''' </summary>
	Public Const Q_indication As Short = 27 '--	Recherche par indication	--
	Public Const Q_SituPresc As Short = 28 '--	Recherche par situation de prescription	--
	Public Const Q_CIM10 As Short = 29 '--	Recherche par code CIM10 (recherche non lancée dans TVS_Demande)	--
	
	
	'''''''''''''''''''''''''''''''''''
	' PERIMETRES                     '
	'''''''''''''''''''''''''''''''''""
	
	Public Const P_Tous As Short = 127 '--Tous les produits (excepté les substances)
	''' <summary>
	''' These seven values are separate single bits, so scopes combine with Or and are tested with
	''' And. P_Tous sets all of them: 64+32+16+8+4+2+1 = 127.
	''' </summary>
	Public Const P_Vidal As Short = 64 '--Produits pharmaceutiques et parapharmaceutiques
	Public Const P_Diet As Short = 32
	Public Const P_Veto As Short = 16
	Public Const P_Para As Short = 8
	Public Const P_Acces As Short = 4
	Public Const P_Divers As Short = 2
	Public Const P_Homeo As Short = 1
	
	'''''''''''''''''''''''''''''''''''
	' CODES D'ERREUR                  '
	'''''''''''''''''''''''''''''''''''
	
	Public Const ERR_OK As Short = 0 '--pas d'erreur--
	''' <summary>
	''' ERR_DATEINVALIDE and INI_TVS_OK are both 1, so one comparison cannot mix the two code
	''' families.
	''' </summary>
	Public Const ERR_DATEINVALIDE As Short = 1 '--TVS_DateFormat invalide--
	Public Const ERR_ENDUSE As Short = 2 '--Version de démo fin d'utilisation--
	Public Const ERR_MEMORYOVERFLOW As Short = 3 '--problème de mémoire----------
	Public Const ERR_OPENFILE As Short = 4 '--Fichier BDM.INI non trouvé--------
	Public Const ERR_NODOCUMENT As Short = 6 '--pas de document chargé-----------
	Public Const ERR_NOANSWER As Short = 7 '--pas de réponse----
	Public Const ERR_NOMINIGRAPHIE As Short = 8 '--pas de minigraphie---------
	Public Const ERR_NOINTERACTION As Short = 9 '--pas d'interaction--------
	Public Const ERR_NOCONTREINDIC As Short = 10 '--pas de contre-indication-
	Public Const ERR_NOCLASSIF As Short = 11 '--pas de classification-------
	Public Const ERR_NOMED As Short = 12 '--pas de médicament-------
	Public Const ERR_BASE As Short = 13 '--problème d'ouverture de la base------
	Public Const ERR_FULLACCESS As Short = 14 '--version RFA---
	Public Const ERR_VERSIONFILE As Short = 15 '--fichier obsoléte---------------
	Public Const ERR_VERSIONDATA As Short = 16 '--données obsolétes-------------
	Public Const ERR_INDEXNONSUPPORTE As Short = 17 '--index détérioré---------------
	
End Module
