''' <summary>
''' Declares the entry points of FISISV32.DLL and turns their return codes into French messages. The
''' Declare statements name no character set, so String parameters are marshaled as ANSI text.
''' </summary>
Partial Public Module Fisisv32

    ''' <summary>
    ''' Text of the last code other than 0 or -99 handled by TrapSSVError. It is Nothing until the
    ''' first such call.
    ''' </summary>
    Public SSV_LibelleDerniereErreur As String
    Public fisisvdossierlog As String

    ''' <summary>
    ''' A Boolean passed through a Declare is marshaled by default as a 4-byte Win32 BOOL.
    ''' </summary>
    Declare Function FISISV_Test Lib "FISISV32.DLL" (ByVal b As Boolean) As Integer

    ''' <summary>
    ''' Every Declare here returns an Integer status, and TrapSSVError hands back its argument
    ''' unchanged, so a call can be wrapped as TrapSSVError(FISISV_...(...), ...) and still be
    ''' tested. For this loader, TrapSSVError's 61576 text names ChargerApplication and its group 51
    ''' fields. The texts from 61585 to 61591 cover a refused update, an obsolete or oversized
    ''' program and an application to load that is not authentic.
    ''' </summary>
    Declare Function FISISV_ChargerApplication Lib "FISISV32.DLL" (ByVal pResLecteur As String, ByVal pTypeAppli As String, ByVal pVersionAppli As String, ByVal pFileName As String) As Integer

    ''' <summary>
    ''' Takes a structure type code. TrapSSVError reports -6 for a wrong structure type and -4 for a
    ''' structure that does not exist.
    ''' </summary>
    Declare Function FISISV_DATABLOC_Creer Lib "FISISV32.DLL" (ByVal lTypeStructure As Integer) As Integer
    ''' <summary>
    ''' Only the text is passed, with no length beside it, unlike
    ''' FISISV_DATABLOC_AjouterChampBinaire below. The library therefore has only the marshaled ANSI
    ''' string itself to tell where the field ends.
    ''' </summary>
    Declare Function FISISV_DATABLOC_AjouterChamp Lib "FISISV32.DLL" (ByVal pChamp As String) As Integer
    ''' <summary>
    ''' The field length is passed separately in lLongChamp rather than measured from the text.
    ''' </summary>
    Declare Function FISISV_DATABLOC_AjouterChampBinaire Lib "FISISV32.DLL" (ByVal pChamp As String, ByVal lLongChamp As Integer) As Integer

    ''' <summary>
    ''' In the buffer functions, lbuf is the capacity of pbuf. pbuf must already hold at least lbuf
    ''' characters, for instance from Space(lbuf), because the library is told it may use that many.
    ''' TrapSSVError reports -1 for an incorrect buffer size and -2 for a buffer that is too small.
    ''' </summary>
    Declare Function FISISV_DATABLOC_RecupererBufferSSV Lib "FISISV32.DLL" (ByVal pbuf As String, ByVal lbuf As Integer) As Integer
    ''' <summary>
    ''' Shares the signature and the capacity rule of FISISV_DATABLOC_RecupererBufferSSV just above.
    ''' The two declarations differ in entry point only, so the same Space(lbuf) preparation of pbuf
    ''' is needed here.
    ''' </summary>
    Declare Function FISISV_DATABLOC_RecupererBufferVB Lib "FISISV32.DLL" (ByVal pbuf As String, ByVal lbuf As Integer) As Integer

    ''' <summary>
    ''' Unlike the two Recuperer functions, no length goes with pbuf. The library must find the size
    ''' of the buffer to load from the marshaled text alone.
    ''' </summary>
    Declare Function FISISV_DATABLOC_ChargerBufferSSV Lib "FISISV32.DLL" (ByVal pbuf As String) As Integer

    ' Fonctions de Compression 
    Declare Function FISISV_ZLIB_Compresser_buffer_GZIP Lib "FISISV32.DLL" (ByVal dest As Byte(), ByRef destLen As Integer, ByVal source As Byte(), ByVal sourceLen As Integer) As Integer
    ''' <summary>
    ''' dest is passed as an array reference and must be allocated by the caller before the call.
    ''' destLen is ByRef, so the library can write a new value into the caller's variable.
    ''' TrapSSVError reports -10 for a compression failure and -9 when ZLIB.DLL cannot be loaded.
    ''' </summary>
    Declare Function FISISV_ZLIB_Compresser_buffer_GZIP_Name Lib "FISISV32.DLL" (ByVal dest As Byte(), ByRef destLen As Integer, ByVal source As Byte(), ByVal sourceLen As Integer, ByVal pName As String) As Integer
    ''' <summary>
    ''' Declared as a Sub, so no status comes back from this call. TrapSSVError's -10 and -9 texts
    ''' can therefore never be produced for it, and the only sign of the outcome is the state of
    ''' outFile.
    ''' </summary>
    Declare Sub FISISV_ZLIB_Compresser_GZIP Lib "FISISV32.DLL" (ByVal pFile As String, ByVal outFile As String)
    ''' <summary>
    ''' Only the compressed file's path is passed. FISISV_ZLIB_Decompresser_ZIP below also takes a
    ''' destination path, but this call does not.
    ''' </summary>
    Declare Function FISISV_ZLIB_Decompresser_GZIP Lib "FISISV32.DLL" (ByVal pZipFile As String) As Integer

    ' Fonctions de Compression ZIP 
    Declare Function FISISV_ZLIB_Compresser_ZIP Lib "FISISV32.DLL" (ByVal pFile As String, ByVal pZipFile As String) As Integer
    ''' <summary>
    ''' TrapSSVError reports -11 for a decompression failure and -9 when ZLIB.DLL cannot be loaded.
    ''' </summary>
    Declare Function FISISV_ZLIB_Decompresser_ZIP Lib "FISISV32.DLL" (ByVal pZipFile As String, ByVal pFile As String) As Integer

    ' Fonctions utilitaires de la bilbiotheque FISISV32
    Declare Function FISISV_CalculCRCFichier Lib "FISISV32.DLL" (ByVal pFile As String) As Integer

    '----------------------------------------------------
    ' Declaration des services
    '----------------------------------------------------
    Declare Function FISISV_InitLIB Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Counterpart of FISISV_InitLIB. LibererResourcesAvantFermeture calls it at shutdown.
    ''' </summary>
    Declare Function FISISV_TermLIB Lib "FISISV32.DLL" () As Integer

    ' Services SRT
    Declare Function FISISV_SRT_InitLIB Lib "FISISV32.DLL" (ByVal convention As Integer) As Integer
    ''' <summary>
    ''' Pairs with FISISV_SRT_InitLIB, which takes an Integer convention argument.
    ''' LibererResourcesAvantFermeture calls only FISISV_TermLIB, so ending the SRT services this
    ''' way is left to other callers.
    ''' </summary>
    Declare Function FISISV_SRT_TermLIB Lib "FISISV32.DLL" () As Integer

    ''' <summary>
    ''' Takes no argument and no buffer, so the Integer result is the only value this declaration
    ''' returns to the caller.
    ''' </summary>
    Declare Function FISISV_SRT_LireVersion Lib "FISISV32.DLL" () As Integer

    ''' <summary>
    ''' The comment text is the only input. TrapSSVError maps 55040 to a save that cannot be written
    ''' for lack of write access.
    ''' </summary>
    Declare Function FISISV_SRT_SauvegarderReferentiel Lib "FISISV32.DLL" (ByVal pCommentaire As String) As Integer

    ''' <summary>
    ''' The keyword is text and lCadreRecherche is a separate Integer. TrapSSVError maps 53249 to a
    ''' search that no act matches.
    ''' </summary>
    Declare Function FISISV_SRT_RechercherParMotCle Lib "FISISV32.DLL" (ByVal pMotCle As String, ByVal lCadreRecherche As Integer) As Integer
    ''' <summary>
    ''' The whole filter is passed as one ANSI string with no length beside it.
    ''' </summary>
    Declare Function FISISV_SRT_RechercherParFiltre Lib "FISISV32.DLL" (ByVal pFiltre As String) As Integer

    ''' <summary>
    ''' Opens the SRT input zone that the next two declarations fill and display. STS and TLA have
    ''' their own Commencer and Completer pairs with the same signatures, as do the FSE and batch
    ''' paths.
    ''' </summary>
    Declare Function FISISV_SRT_CommencerZoneEntree Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' The block's length travels beside it in pBlocLen, so the count passed has to match the text
    ''' passed. TrapSSVError has -3 for an incorrect block size and -8 for a returned block above 64
    ''' KB.
    ''' </summary>
    Declare Function FISISV_SRT_CompleterZoneEntree Lib "FISISV32.DLL" (ByVal pBloc As String, ByVal pBlocLen As Integer) As Integer
    ''' <summary>
    ''' No arguments, so it works only on whatever the Commencer and Completer calls before it have
    ''' built.
    ''' </summary>
    Declare Function FISISV_SRT_AfficherZoneEntree Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' The reference date is passed as text in the layout its parameter name gives. TrapSSVError
    ''' has 53507 for an invalid input date, 53251 for no value at the reference date and 53523 for
    ''' a reference date before the date of birth.
    ''' </summary>
    Declare Function FISISV_SRT_ConsulterDonnee Lib "FISISV32.DLL" (ByVal pIdentifiant As String, ByVal pDateReferenceAAAAMMJJ As String) As Integer

    ''' <summary>
    ''' Takes an effect date rather than a reference date. TrapSSVError maps 53252 to an effect date
    ''' outside the history and 53253 to data that cannot be modified.
    ''' </summary>
    Declare Function FISISV_SRT_ModifierDonnee Lib "FISISV32.DLL" (ByVal pIdentifiant As String, ByVal pDateEffetAAAAMMJJ As String) As Integer
    ''' <summary>
    ''' Only the identifier is passed, with no date, unlike FISISV_SRT_ModifierDonnee just above.
    ''' </summary>
    Declare Function FISISV_SRT_AnnulerModification Lib "FISISV32.DLL" (ByVal pIdentifiant As String) As Integer
    ''' <summary>
    ''' TrapSSVError separates two outcomes of a check: 53537 for a rule that can be overridden and
    ''' 53538 for a rule that is imposed. A caller can branch on these two codes differently.
    ''' </summary>
    Declare Function FISISV_SRT_ControlerDonnees Lib "FISISV32.DLL" (ByVal pIdentifiant As String, ByVal pDateReferenceAAAAMMJJ As String) As Integer
    ''' <summary>
    ''' Only the identifier is passed. No date goes with it, unlike the consult and check calls.
    ''' </summary>
    Declare Function FISISV_SRT_AppliquerRegle Lib "FISISV32.DLL" (ByVal pIdentifiant As String) As Integer
    ''' <summary>
    ''' No arguments. Among TrapSSVError's texts, 57343 is the internal SRT error and 57342 the
    ''' internal error of the electronic reference data.
    ''' </summary>
    Declare Function FISISV_SRT_ControleComplet Lib "FISISV32.DLL" () As Integer

    ' Services STS
    Declare Function FISISV_STS_InitLIB Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Counterpart of FISISV_STS_InitLIB. TrapSSVError reports 54896 when the STS modules are
    ''' already initialised, and 54784 also covers a module that is not yet initialised.
    ''' </summary>
    Declare Function FISISV_STS_TermLIB Lib "FISISV32.DLL" () As Integer

    ''' <summary>
    ''' Takes no argument. The Integer result is the only value it returns, as for
    ''' FISISV_SRT_LireVersion.
    ''' </summary>
    Declare Function FISISV_STS_LireVersion Lib "FISISV32.DLL" () As Integer

    ''' <summary>
    ''' Opens the STS input zone. TrapSSVError's 54784 text also covers an STS module that is not
    ''' yet initialised.
    ''' </summary>
    Declare Function FISISV_STS_CommencerZoneEntree Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Same signature and block-length rule as the SRT and TLA Completer functions: pBlocLen gives
    ''' the length of pBloc.
    ''' </summary>
    Declare Function FISISV_STS_CompleterZoneEntree Lib "FISISV32.DLL" (ByVal pBloc As String, ByVal pBlocLen As Integer) As Integer
    ''' <summary>
    ''' Takes no argument and acts on the zone built by the two calls above it.
    ''' </summary>
    Declare Function FISISV_STS_AfficherZoneEntree Lib "FISISV32.DLL" () As Integer

    ''' <summary>
    ''' The reason for the call is passed as text, and its scope as a separate Integer in
    ''' lPorteeAppel.
    ''' </summary>
    Declare Function FISISV_STS_Assistance Lib "FISISV32.DLL" (ByVal pMotifAppel As String, ByVal lPorteeAppel As Integer) As Integer
    ''' <summary>
    ''' Takes only the reason text, without the Integer scope of FISISV_STS_Assistance.
    ''' TrapSSVError's 55296 text covers an STS case with no external table file for the
    ''' practitioner's family.
    ''' </summary>
    Declare Function FISISV_STS_Tarification Lib "FISISV32.DLL" (ByVal pMotifAppel As String) As Integer

    ' Services TLA
    Declare Function FISISV_TLA_IdentifierTLA Lib "FISISV32.DLL" (ByVal pResLecteur As String, ByVal pNumVersionCDC As String) As Integer

    ''' <summary>
    ''' These TLA unload calls all take the same four strings: the CPS resource, the reader
    ''' resource, the bearer code and the billing number. TrapSSVError maps 61443 to a wrong bearer
    ''' code and 49408 to a billing number that differs from the one on an invoice.
    ''' </summary>
    Declare Function FISISV_TLA_DechargerFseTLA Lib "FISISV32.DLL" (ByVal pResCPS As String, ByVal pResLecteur As String, ByVal pCodePorteur As String, ByVal pNumFacturation As String) As Integer
    ''' <summary>
    ''' Identical signature to FISISV_TLA_DechargerFseTLA, so only the entry point name separates
    ''' the two calls.
    ''' </summary>
    Declare Function FISISV_TLA_DechargerFseTLA_NC Lib "FISISV32.DLL" (ByVal pResCPS As String, ByVal pResLecteur As String, ByVal pCodePorteur As String, ByVal pNumFacturation As String) As Integer
    ''' <summary>
    ''' Same four strings as the other Decharger calls in this group.
    ''' </summary>
    Declare Function FISISV_TLA_DechargerBeneficiaires Lib "FISISV32.DLL" (ByVal pResCPS As String, ByVal pResLecteur As String, ByVal pCodePorteur As String, ByVal pNumFacturation As String) As Integer

    ''' <summary>
    ''' Adds pTypeDonnees as a fifth string after the four arguments shared with the Decharger
    ''' calls.
    ''' </summary>
    Declare Function FISISV_TLA_EffacerTLA Lib "FISISV32.DLL" (ByVal pResCPS As String, ByVal pResLecteur As String, ByVal pCodePorteur As String, ByVal pNumFacturation As String, ByVal pTypeDonnees As String) As Integer

    ''' <summary>
    ''' The TLA input zone has Commencer and Completer declarations but no Afficher, unlike the SRT
    ''' and STS zones.
    ''' </summary>
    Declare Function FISISV_TLA_CommencerZoneEntree Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' pBlocLen gives the length of pBloc, as in the other Completer functions.
    ''' </summary>
    Declare Function FISISV_TLA_CompleterZoneEntree Lib "FISISV32.DLL" (ByVal pBloc As String, ByVal pBlocLen As Integer) As Integer

    ''' <summary>
    ''' Only the reader resource is passed. No CPS, bearer code or billing number goes with it.
    ''' </summary>
    Declare Function FISISV_TLA_ChargerDonneesTLA Lib "FISISV32.DLL" (ByVal pResLecteur As String) As Integer
    ''' <summary>
    ''' Needs the billing number as well as the reader, but no CPS resource or bearer code.
    ''' </summary>
    Declare Function FISISV_TLA_ChargerFacturesPdT Lib "FISISV32.DLL" (ByVal pResLecteur As String, ByVal pNumFacturation As String) As Integer
    ''' <summary>
    ''' Same four-string signature as the other TLA Decharger calls.
    ''' </summary>
    Declare Function FISISV_TLA_DechargerFacturesPdT Lib "FISISV32.DLL" (ByVal pResCPS As String, ByVal pResLecteur As String, ByVal pCodePorteur As String, ByVal pNumFacturation As String) As Integer
    ''' <summary>
    ''' Takes no argument.
    ''' </summary>
    Declare Function FISISV_TLA_TraduireFSE Lib "FISISV32.DLL" () As Integer

    ''' <summary>
    ''' Takes a situation number between the bearer code and the billing number. TrapSSVError maps
    ''' 61477 to a situation number that is not on the CPS.
    ''' </summary>
    Declare Function FISISV_TLA_SecuriserFacture Lib "FISISV32.DLL" (ByVal pResCPS As String, ByVal pResLecteur As String, ByVal pCodePorteur As String, ByVal pNoLogSituation As String, ByVal pNumFacturation As String) As Integer

    ''' <summary>
    ''' Ends the single-invoice path. Unlike FISISV_TerminerLot it also takes two Integers,
    ''' mFactureACreer and lModeSecur, and TrapSSVError reports 64262 for an incorrect securing
    ''' mode.
    ''' </summary>
    Declare Function FISISV_TerminerFSE Lib "FISISV32.DLL" (ByVal pLecteurCPS As String, ByVal pLecteurVIT As String, ByVal pCodePorteur As String, ByVal mFactureACreer As Integer, ByVal lModeSecur As Integer) As Integer

    ''' <summary>
    ''' Both dates are passed as text with no length. TrapSSVError has 61457 for a Vitale card
    ''' missing from the reader and 61461 for one removed during the exchange.
    ''' </summary>
    Declare Function FISISV_LireCarteVITALE Lib "FISISV32.DLL" (ByVal pLecteur As String, ByVal pDateJour As String, ByVal pDatePres As String) As Integer

    ' Service DRE
    Declare Function FISISV_ChargerLecteur Lib "FISISV32.DLL" (ByVal pResLecteur As String, ByVal pFileName As String) As Integer
    ''' <summary>
    ''' Takes the practitioner and reader resources, the bearer code and the day's date as text in
    ''' the layout its parameter name gives. TrapSSVError's 49920 and 58128 texts concern DRE
    ''' handling with the connected reader.
    ''' </summary>
    Declare Function FISISV_LireDroitsVitale Lib "FISISV32.DLL" (ByVal pRessourcePS As String, ByVal pRessourceLecteur As String, ByVal pCodePorteur As String, ByVal pDateJourAAAAMMJJ As String) As Integer
    ''' <summary>
    ''' Same buffer rule as above: lbuf gives the size of pbuf.
    ''' </summary>
    Declare Function FISISV_LireDateLecteur Lib "FISISV32.DLL" (ByVal pLecteur As String, ByVal pbuf As String, ByVal lbuf As Integer) As Integer
    ''' <summary>
    ''' TrapSSVError maps 61576 to an invalid date given when updating the reader's date.
    ''' </summary>
    Declare Function FISISV_MajDateLecteur Lib "FISISV32.DLL" (ByVal pLecteur As String, ByVal pbuf As String, ByVal lbuf As Integer) As Integer
    ''' <summary>
    ''' Only the reader name is passed. TrapSSVError has 61441 for a card missing from the reader
    ''' and 61445 for one removed from it.
    ''' </summary>
    Declare Function FISISV_TestPresenceCPS Lib "FISISV32.DLL" (ByVal pLecteur As String) As Integer
    ''' <summary>
    ''' Shares its single path argument with FISISV_CalculCRCFichier declared earlier in this
    ''' module.
    ''' </summary>
    Declare Function FISISV_VerifCRCFichier Lib "FISISV32.DLL" (ByVal pFile As String) As Integer

    ' Fonctions de GESTION DE TRACES 
    Declare Function FISISV_ActiverTrace Lib "FISISV32.DLL" () As Integer

    '----------------------------------------------------
    '   FONCTIONS DE GESTIONS DES VERSIONS FISISV
    '----------------------------------------------------
    Declare Function FISISV_VersionNumber Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Same buffer rule: lbuf gives the size of pbuf.
    ''' </summary>
    Declare Function FISISV_VersionString Lib "FISISV32.DLL" (ByVal pbuf As String, ByVal lbuf As Integer) As Integer

    ''' <summary>
    ''' Same buffer rule: lbuf gives the size of pbuf.
    ''' </summary>
    Declare Function FISISV_RecupStruct Lib "FISISV32.DLL" (ByVal iIndex As Integer, ByVal pbuf As String, ByVal lbuf As Integer) As Integer

    '----------------------------------------------------
    ' Fonctions de LECTURE DES CARTES 
    '----------------------------------------------------
    Declare Function FISISV_LireCartePS Lib "FISISV32.DLL" (ByVal pLecteurCPS As String, ByVal pLecteurVIT As String, ByVal pCodePorteur As String) As Integer

    '----------------------------------------------------
    '   Fonctions de CONSTRUCTION DES FACTURES 
    '----------------------------------------------------
    ' CAS STANDARD : Facture UNIQUE 
    Declare Function FISISV_CommencerFSE Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Single-invoice path: FISISV_CommencerFSE, then FISISV_CompleterFSE for each block, then
    ''' FISISV_TerminerFSE. TrapSSVError reports -5 for functions called in the wrong order.
    ''' </summary>
    Declare Function FISISV_CompleterFSE Lib "FISISV32.DLL" (ByVal pBloc As String, ByVal pBlocLen As Integer) As Integer

    ' CAS OU PLUSIEURS FACTURES SONT ENVOYEES EN MEME TEMPS 
    Declare Function FISISV_CommencerLot Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Batch path: FISISV_CommencerLot, then FISISV_CompleterLot, then FISISV_TerminerLot. Codes
    ''' 64256 to 64263 in TrapSSVError cover batch errors, such as a wrong invoice count or an
    ''' invoice signed with another billing number.
    ''' </summary>
    Declare Function FISISV_CompleterLot Lib "FISISV32.DLL" (ByVal pBloc As String, ByVal pBlocLen As Integer) As Integer
    ''' <summary>
    ''' Ends the batch path with only three strings. It has none of the Integer flags that
    ''' FISISV_TerminerFSE takes.
    ''' </summary>
    Declare Function FISISV_TerminerLot Lib "FISISV32.DLL" (ByVal pLecteurCPS As String, ByVal pLecteurVIT As String, ByVal pCodePorteur As String) As Integer

    '----------------------------------------------------
    '   Fonctions de FORMATAGE 
    '----------------------------------------------------
    Declare Function FISISV_TraduireARL Lib "FISISV32.DLL" (ByVal pBufferARL As String, ByVal lBufARLLen As Integer) As Integer
    ''' <summary>
    ''' Same buffer rule: lBufLen gives the size of pBuffer.
    ''' </summary>
    Declare Function FISISV_RecupererLot Lib "FISISV32.DLL" (ByVal pBuffer As String, ByVal lBufLen As Integer) As Integer

    '----------------------------------------------------
    '   Fonctions DIVERSES 
    '----------------------------------------------------
    Declare Function FISISV_LireConfiguration Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Three buffer and length pairs. Each length belongs to the buffer named just before it.
    ''' </summary>
    Declare Function FISISV_FormaterFichier Lib "FISISV32.DLL" (ByVal pBuffer10 As String, ByVal lBuf10Len As Integer, ByVal pBuffer12 As String, ByVal lBuf12Len As Integer, ByVal pBuffer14 As String, ByVal lBuf14Len As Integer) As Integer

    '----------------------------------------------------
    '   Fonctions de TELETRANSMISSION
    '----------------------------------------------------
    '   RESEAU SANTE SOCIAL
    Declare Function FISISV_RSSinit Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Each transport declared here uses the same five-parameter send signature, so switching
    ''' transport changes only the function names.
    ''' </summary>
    Declare Function FISISV_RSSlogin Lib "FISISV32.DLL" (ByVal pIdNatPS As String) As Integer
    ''' <summary>
    ''' All five arguments are text: sender, recipient, subject, file type and the file to send.
    ''' </summary>
    Declare Function FISISV_RSSsend Lib "FISISV32.DLL" (ByVal pAdExp As String, ByVal pAdDest As String, ByVal pSujet As String, ByVal pTypeFichier As String, ByVal pfichier As String) As Integer
    ''' <summary>
    ''' No arguments. This transport has a single login and logout pair, whereas the INTERNET
    ''' transport below splits them into SMTP and POP.
    ''' </summary>
    Declare Function FISISV_RSSlogout Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Takes no argument.
    ''' </summary>
    Declare Function FISISV_RSSclose Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Two path arguments, one for input and one for errors, plus a subject selector that filters
    ''' what is received.
    ''' </summary>
    Declare Function FISISV_RSSreceive Lib "FISISV32.DLL" (ByVal pInPath As String, ByVal pErrPath As String, ByVal pSelectSujet As String) As Integer
    '   INTERNET
    Declare Function FISISV_INTERNETinit Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Sending goes through the SMTP login and receiving through the POP login, and each has its
    ''' own logout.
    ''' </summary>
    Declare Function FISISV_INTERNETloginSMTP Lib "FISISV32.DLL" (ByVal pIdNatPS As String) As Integer
    ''' <summary>
    ''' The POP login serves receiving. FISISV_INTERNETreceive below is its counterpart, as
    ''' FISISV_INTERNETsend is for the SMTP login.
    ''' </summary>
    Declare Function FISISV_INTERNETloginPOP Lib "FISISV32.DLL" (ByVal pIdNatPS As String) As Integer
    ''' <summary>
    ''' Same five text arguments as FISISV_RSSsend and FISISV_WANADOOsend.
    ''' </summary>
    Declare Function FISISV_INTERNETsend Lib "FISISV32.DLL" (ByVal pAdExp As String, ByVal pAdDest As String, ByVal pSujet As String, ByVal pTypeFichier As String, ByVal pfichier As String) As Integer
    ''' <summary>
    ''' Ends the SMTP login only. The POP side has its own logout on the next line.
    ''' </summary>
    Declare Function FISISV_INTERNETlogoutSMTP Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Counterpart of FISISV_INTERNETloginPOP.
    ''' </summary>
    Declare Function FISISV_INTERNETlogoutPOP Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Takes no argument.
    ''' </summary>
    Declare Function FISISV_INTERNETclose Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Same three text arguments as the RSS and WANADOO receive functions.
    ''' </summary>
    Declare Function FISISV_INTERNETreceive Lib "FISISV32.DLL" (ByVal pInPath As String, ByVal pErrPath As String, ByVal pSelectSujet As String) As Integer
    '   WANADOO
    Declare Function FISISV_WANADOOinit Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Single login with the practitioner's national identifier, as for RSS.
    ''' </summary>
    Declare Function FISISV_WANADOOlogin Lib "FISISV32.DLL" (ByVal pIdNatPS As String) As Integer
    ''' <summary>
    ''' Same five text arguments as the other send functions.
    ''' </summary>
    Declare Function FISISV_WANADOOsend Lib "FISISV32.DLL" (ByVal pAdExp As String, ByVal pAdDest As String, ByVal pSujet As String, ByVal pTypeFichier As String, ByVal pfichier As String) As Integer
    ''' <summary>
    ''' Takes no argument.
    ''' </summary>
    Declare Function FISISV_WANADOOlogout Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Takes no argument.
    ''' </summary>
    Declare Function FISISV_WANADOOclose Lib "FISISV32.DLL" () As Integer
    ''' <summary>
    ''' Same path and subject-filter arguments as the other receive functions.
    ''' </summary>
    Declare Function FISISV_WANADOOreceive Lib "FISISV32.DLL" (ByVal pInPath As String, ByVal pErrPath As String, ByVal pSelectSujet As String) As Integer


    ''' <summary>
    ''' Turns a FISISV32 or SESAM-Vitale return code into French text and stores it in
    ''' SSV_LibelleDerniereErreur. When bDisplay is nonzero it also shows the text in a message box
    ''' titled with Fnct. The code is always returned unchanged, so a library call can be wrapped
    ''' and its result still tested.
    ''' </summary>
    Public Function TrapSSVError(ByVal codeErreur As Integer, ByRef bDisplay As Short, Optional ByRef Fnct As String = "") As Integer

        ' Set by exactly one branch of the Select below, then copied into
        ' SSV_LibelleDerniereErreur in both display branches.
        Dim libelleErreur As String
        ' Holds either Fnct or the generic title and is passed to MsgBox as its title.
        Dim stitre As Object
        ' Declared as Object, assigned a MsgBoxStyle value below and passed to MsgBox.
        Dim Style As Object
        ' Keeps the cursor that is active before the message box, so it can be restored
        ' afterwards.
        Dim OldCursor As System.Windows.Forms.Cursor
        Const OK_ONLY_NO_SOUND As Integer = &HF001

        ' Zero and -99 are returned as they come, with no text built and SSV_LibelleDerniereErreur
        ' left as it was. After a successful call it still holds the message of the previous
        ' error.
        If codeErreur = 0 Or codeErreur = -99 Then
            ' Nothing else runs on this path: no text is built and no box is shown, whatever
            ' bDisplay holds.
            Return codeErreur
        End If

        ' Every branch of the Select assigns a message, including the last fallback. This empty
        ' value therefore never reaches SSV_LibelleDerniereErreur for a code other than 0 or -99.
        libelleErreur = ""
        ' Exact codes are matched first, and only a code with no Case of its own reaches the
        ' prefix ranges in Case Else. For example, 0xFD00 (64768) gets its own text even though
        ' its prefix "FD0" lies in the FDii range.
        Select Case codeErreur
            Case -11
                ' Hex of a negative Integer gives its 32-bit two's complement, so -11 is shown as
                ' "0xFFFFFFF5 (-11)".
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Erreur rencontrée pendant la décompression d'un fichier avec ZLIB.DLL."
            ' The negative codes all share one layout: the FISISV prefix, the code in hex, the
            ' decimal value in parentheses, a colon, a line break, then the explanation.
            Case -10
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Erreur rencontrée pendant la compression d'un fichier avec ZLIB.DLL."
            Case -9
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Impossible de charger la bibliothèque de compression ZLIB.DLL." + vbCrLf & _
                "Cette bibliothèque n'existe pas sur votre système ou n'est pas de la bonne version."
            ' This is the only code here with a size limit in its text: a returned block larger
            ' than 64 KB.
            Case -8
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Le bloc renvoyé est plus grand que 64 Ko"
            Case -7
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Problème dans la structure passée en argument"
            Case -6
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Mauvais type de structure passé en argument"
            Case -5
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Ordre d'appel des fonctions incorrect"
            Case -4
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Structure non existante"
            Case -3
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Taille de bloc incorrecte"
            ' Pairs with the capacity rule of the buffer functions. A pbuf whose lbuf is too small
            ' for the result leads here.
            Case -2
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Buffer trop petit"
            Case -1
                libelleErreur = "Erreur FISISV 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf & _
                "Taille de buffer incorrecte"

                ' Non geré par le GALSS
            Case 1
                ' From here on, positive codes are labelled SESAM-Vitale, while the negative codes
                ' above are labelled FISISV.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur interne au Gestionnaire d'Accès au Lecteur Santé Social (GALSS)"
            ' The GALSS codes from 1 to 8192 are each a single power of two. A combined value such
            ' as 6 has no Case of its own, so it reaches Case Else, where its prefix "000" matches
            ' no range and only the number is shown.
            Case 2
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Nombre de sessions demandées trop important par rapport à la mémoire disponible"
            Case 4
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Pose d'exclusivité impossible : une autre application monopolise le canal qui permet d'accéder à la ressource"
            Case 8
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Pose d'exclusivité impossible : une autre application a déjà posé une exclusivité via la même fonction rendant un lecteur inaccessible"
            Case 16
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Allocation de mémoire insuffisante pour y copier le contexte de la Carte de Professionnel de Santé"

                ' Erreur propre aux fonctions Charger/Decharger/Effacer Bloc Contexte
            Case 32
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Bloc ou contexte inexistant : Numéro de bloc incorrect ou pas de donnée de contexte"

                ' Erreurs renvoyées par le LECTEUR 
            Case 64
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Echange abandonné par le lecteur (lecteur réinitialisé)."
            Case 128
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Abandon de l'échange par la station"
            Case 256
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Le temps de traitement maximal alloué par l'application au protocole est dépassé"
            Case 512
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur de protocole lors d'un échange avec le lecteur."
            Case 1024
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Le lecteur de cartes SESAM-Vitale ne répond pas."
            Case 2048
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Ouverture de session impossible : une session liant la ressource à une autre application est déjà ouverte par la même fonction"
            Case 4096
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Numéro de session inconnu"
            Case 8192
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Nom de ressource absent du fichier galss.ini"
            ' 32769 is 0x8001. The codes in this block run from 0x8001 to 0x8014 with gaps. A gap
            ' such as 32776 (0x8008) has the prefix "800", which no range covers, so it gets the
            ' bare number.
            Case 32769
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Fichier GALSS.INI non trouvé ou illisible"
            Case 32770
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Serveur des fonctions du GALSS non trouvé"
            Case 32771
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Nombre de canaux incorrect dans le GALSS.INI ou Trop de ressources dans le GALSS.INI par rapport à la mémoire disponible"
            Case 32772
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Section [CANAL] ou valeur 'Protocole' absentes du GALSS.INI"
            Case 32773
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Valeur 'Protocole' incorrecte dans le GALSS.INI"
            Case 32774
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Section [Protocole0] ou valeur 'NomLib' incorrecte dans le GALSS.INI"
            Case 32775
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Valeurs 'Tcanal' ou 'Index' incorrectes dans le GALSS.INI"
            Case 32778
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "La fonction d'initialisation du PSS signale une erreur"
            Case 32780
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "La fonction d'initialisation du PSS signale une erreur ou valeurs 'Tcanal' et 'Caractéristiques' incorrectes dans le GALSS.INI"
            Case 32781
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Section [CONFIG] ou valeur 'NbCanaux' absentes du GALSS.INI ou fichier GALSS.INI bloqué par une autre application"
            Case 32782
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Versions des fichiers relatifs au GALSS et au PSS incompatibles"
            Case 32783
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Valeur PAD incorrecte dans le GALSS.INI"
            Case 32784
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Valeur LAD incorrecte dans le GALSS.INI"
            Case 32785
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Nom ou alias de LAD incorrect dans le GALSS.INI"
            Case 32786
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "La fonction de déconnexion du port série du PSS a provoqué une erreur"
            Case 32788
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "L'appel d'une fonction du PSS reste impossible"
            Case 36863
                ' 36863 is 0x8FFF, just below the 9iii range that starts at prefix "900". Without
                ' this Case it would get only its number.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Fonctionnalités du GALSS inaccessibles."

                ' Erreurs retournées par le SSV 
            Case 40960
                ' 40960 is 0xA000. Its prefix "A00" would select the Aiii range text, but Select
                ' reaches this exact Case first.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Taille de mémoire en entrée inattendue : aucune donnée n'est attendue en entrée"
            Case 49408
                ' 49408, 49664 and 49920 are 0xC100, 0xC200 and 0xC300. No range covers the
                ' prefixes starting with C, so only these exact values get a text.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Le numéro d'identification facturation du PS figurant dans une des factures est différent de celui passé en paramètre"
            Case 49664
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Le numéro du certificat de conformité du logiciel TLA est invalide"
            Case 49920
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Le chargement d'une DRE est impossible avec ce lecteur"
            Case 53248
                ' 53248 is 0xD000 and 53504 below is 0xD100. The two carry the same text, but the
                ' hex and decimal at the start of the message still tell them apart.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Identifiant du service inconnu de la fonction"
            Case 53249
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Aucun acte ne correspond au critère de recherche"
            Case 53250
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Donnée absente du référentiel électronique"
            Case 53251
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Pas de valeur à la date de référence"
            Case 53252
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Date d'effet de la modification hors historique"
            Case 53253
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Donnée exempte de tout modification par le PS"
            Case 53254
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Numéro de caisse invalide"
            Case 53255
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Code regroupement invalide à la date d'effet"
            Case 53256
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Code regroupement figurant déjà dans le référentiel"
            Case 53257
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Code regroupement = lettre clé de la NGAP"
            Case 53504
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Identifiant du service inconnu de la fonction"
            Case 53506
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur d'exécution inhérente à des données incorrectes en entrée"
            Case 53507
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Date invalide en entrée"
            Case 53510
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Date de déplacement différente de la date d'exécution de l'acte"
            Case 53511
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Renseignement des codes modificateurs erroné"
            Case 53512
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Renseignement des numéros de dents erroné"
            Case 53513
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Nombre de groupes 151x incorrect en entrée"
            Case 53520
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Le code prestation est renseigné par un code regroupement"
            Case 53521
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Actes incompatibles entre eux"
            Case 53522
                ' 53522 and 53525 carry the same text. The code at the start of the message is the
                ' only thing that separates them.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Groupe 3430 incohérent"
            Case 53523
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Date de référence antérieure à le date de naissance"
            Case 53524
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Groupe 2020 manquant"
            Case 53525
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Groupe 3430 incohérent"
            Case 53537
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur détectée sur une règle qui peut être outrepassée"
            Case 53538
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur détectée sur une règle imposée"
            Case 53760
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Numéro du module à tracer inconnu"
            Case 53761
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur à l'ouverture du fichier de trace"
                ' Erreur spécifiques aux référentiels 
            Case 54784
                ' 54784 is 0xD600, whose prefix "D60" is not one of the D61 to D66 prefixes tested
                ' in Case Else.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Image du référentiel électronique déjà en mémoire OU module STS non encore initialisé"
            Case 54800
                ' 54800 is 0xD610 and 54801 is 0xD611. Their prefix "D61" would give the STS
                ' table-file text, but these exact cases win, and from 0xD612 on that range text
                ' applies.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Accès au fichier tablebin.srt impossible OU un des fichiers de tables STS est introuvable"
            Case 54801
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Accès au fichier modifref.srt impossible"
            Case 54816
                ' 54816 is 0xD620 and 54817 is 0xD621. They take these file-version texts ahead of
                ' the D62i range text that the rest of the 0xD62x codes get.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Version du fichier tablebin.srt incompatible avec la bibliothèque de fonctions"
            Case 54817
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Version du fichier modifref.srt incompatible avec la bibliothèque de fonctions"
            Case 54832
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur de checksum sur le fichier tablebin.srt"
            Case 54833
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur de checksum sur le fichier modifref.srt"
            Case 54848
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur de structure du fichier tablebin.srt"
            Case 54849
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Erreur de structure du fichier modifref.srt"
            Case 54864
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Contenu du fichier tablebin.srt incorrect"
            Case 54865
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Contenu du fichier modifref.srt incorrect"
            Case 54896
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Les modules STS sont déjà initialisés"
                ' Erreur de paramétrage 
            Case 54912
                ' 54912 is 0xD680, a prefix no range in Case Else covers.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                    "Fichier sesam.ini illisible ou incorrect, ou chemin des fichiers de tables externes incorrect (vérifiez RepertoireTable)"

            Case 55040
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Sauvegarde du référentiel impossible : pas d'accès en écriture"
            Case 55280
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le lecteur est en mode de sécurisation de lots en série"
            Case 55296
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "STS : l n'y a pas de fichier de tables externes pour la famille du PS ayant éléboré la facture"

            Case 57088
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Impossible de charger le référentiel CCAM"
            Case 57089
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Référentiel en cours d'utilisation"
            Case 57327
                ' 57327 is 0xDFEF, whose prefix "DFE" would select the internal STS module text.
                ' This exact Case wins. 57340 below carries the same text as this one.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Saturation de la mémoire vive"
            Case 57340
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Saturation de la mémoire vive"
            Case 57342
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Erreur interne au référentiel électronique"
            Case 57343
                ' 57343 is 0xDFFF. Its prefix "DFF" differs from the "DFE" that Case Else tests.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Erreur interne aux SRT"
            Case 57600
                ' 57600 is 0xE100, between the E00 to E0F and E20 to E2F ranges. Other 0xE1xx
                ' codes therefore get only their number.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Nombre trop important de groupes de données de type 1610, 1620, 1630, 1710 ou 1720 dans la facture."

            Case 58112
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La désynchronisation n'est pas utilisable avec cette version de lecteur"
            Case 58128
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La DRE est non sécurisée car un lecteur de version antérieure à la 1.40 est branché sur le poste de travail" + vbLf + vbCr + _
                        "Elle est néanmoins transmise et recevable par l'AMC"
            Case 61441
                ' The codes from 61441 (0xF001) to 61697 (0xF101) mostly have the prefixes F00 to
                ' F10, which no range covers. A value in that span without its own Case gets only
                ' the number.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte de Professionnel de Santé absente du lecteur"
            Case 61442
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte de Professionnel de Santé bloquée."
            Case 61443
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Opération impossible : le code porteur que vous avez saisi est faux."
            Case 61444
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte de Professionnel de Santé non valide."
            Case 61445
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte de Professionnel de Santé retirée du lecteur."
            Case 61446
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte de Professionnel de Santé non autorisée à formater une facture ou un lot de factures." + vbCrLf + _
                        "Si vous souhaitez formater une facture, vous pouvez utiliser le mode désynchronisé."
            Case 61447
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte de Professionnel de Santé inaccessible"
            Case 61457
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte Vitale absente du lecteur"
            Case 61460
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Défaut de communication avec la carte Vitale."
            Case 61461
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte Vitale retirée du lecteur."
            Case 61462
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Code du régime d'assurance maladie inscrit sur la carte Vitale non géré par le lecteur."
            Case 61463
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Anomalie de la date d'exonération du ticket modérateur de l'assuré"
            Case 61464
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Anomalie de la date d'exonération du ticket modérateur du bénéficiaire"
            Case 61465
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Incohérence des données mutuelles et AMC situées en carte"
            Case 61474
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Sécurisation d'une série de lots en cours ou version du logiciel lecteur incorrecte (< 2.0) pour cette opération"
            Case 61475
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Numéro d'immatriculation transmis différent de celui de la carte Vitale."
            Case 61476
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Carte Professionnel de Santé ne correspondant pas à l'operation demandée."
            Case 61477
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le numéro de situation fourni en entrée ne figure pas sur la CPS."
            Case 61478
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Les deux cartes introduites dans le lecteur sont incompatibles : l'une est une carte de test alors que l'autre est une carte réelle ou type de CPS présente incompatible avec les lots à traiter"
            Case 61488
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Erreur du lecteur de cartes à puces."
            Case 61489
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Délai de saisie du code porteur atteint"
            Case 61490
                ' 61490 and 61572 carry the same text, and 61491 and 61587 nearly the same. Only
                ' the code shown at the start separates them.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Problème de chargement interne au lecteur"
            Case 61491
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Version logiciel déjà hébergée ou obsolète"
            Case 61492
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le format du logiciel lecteur est incorrect"
            Case 61493
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La taille du logiciel lecteur est trop importante par rapport à la mémoire du lecteur"
            Case 61504
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La mémoire du TLA est insuffisante"
            Case 61522
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Entête FSE non initialisée sur le TLA"
            Case 61570
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le délai de confirmation est atteint"
            Case 61572
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Problème de chargement interne au lecteur"
            Case 61576
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Date invalide lors de la mise à jour de la date du lecteur ou champs du groupe 51 incorrects dans ChargerApplication"
            Case 61585
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le lecteur de cartes a refusé la mise à jour"
            Case 61586
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "L'utilisateur a refusé la mise à jour"
            Case 61587
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La version du logiciel est déjà hébergée ou obsolète"
            Case 61588
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La mise à jour de l'application TLA est impossible car des données sont mémorisées dans le TLA"
            Case 61589
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Taille du logiciel trop importante par rapport à la mémoire du lecteur"
            Case 61590
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "L'application à charger n'est pas authentique"
            Case 61591
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le format du logiciel est incorrect"
            Case 61680
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Présence simultanée de périodes de droits mutuelles et AMC"
            Case 61695
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Message du lecteur incohérent."
            Case 61696
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Erreur de synchronisation dans les échanges entre le lecteur et l'ordinateur"
            Case 61697
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Nom de ressource inexistant dans le fichier de configuration GALSS.INI ou ressources incompatibles."
            Case 62976
                ' 62976 is 0xF600. Its prefix "F60" falls just below the F61 to F66 file-table
                ' prefixes.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La fonction InitialiserBibliothèque n'est pas encore appelée ou la fonction Terminer a déjà été appelée"
            Case 62344
                ' Case values need not be in numeric order: 62344 comes after 62976 here, and
                ' Select still matches by value.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "La fonction InitialiserBibliothèque a déjà été appelée"
            Case 62360
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le chemin des tables binaires des SSV est absent du fichier sesam.ini"
            Case 63217
                ' 63217 is 0xF6F1. Its prefix "F6F" is not any of F61 to F66, so it depends on
                ' this exact Case.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Chemin d'accès aux fichiers des FSV absent du fichier sesam.ini"
            Case 63218
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Accès aux fichiers des FSV impossible"
            Case 63488
                ' 63488 is 0xF800. The exact cases up to 63504 (0xF810) win over the F80 to F8F
                ' range, which gives the generic parameter text.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Zone de mémoire non allouée en sortie"
            Case 63489
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Erreur d'allocation de la zone mémoire en sortie."
            Case 63490
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Un des paramètres obligatoires d'entrée est non alloué ou invalide"
            Case 63491
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Zone mémoire d'entrée non valide."
            Case 63495
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "No de session inconnu ou pas de zone de mémoire associée en entrée"
            Case 63504
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Erreur de format de zone mémoire d'entrée"
            Case 64256
                ' 64256 to 64263 are 0xFB00 to 0xFB07. The prefix "FB0" lies between the F90 to
                ' FAF and FD0 to FDF ranges, so 64264 (0xFB08) would get only its number.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Nombre de factures incorrect"
            Case 64257
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Incohérence entre les factures et leur CRL"
            Case 64258
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Dépassement de capacité du cumul des totaux des FSE ou DRE du lot"
            Case 64259
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Une facture est signée avec un numéro d'identification de facturation différent de celui du lot"
            Case 64260
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Les données de la ou des factures fournies en entrée sont incohérentes"
            Case 64261
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Formatage de la série de lots en cours interrompu"
            Case 64262
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Mode de sécurisation incorrect"
            Case 64263
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Version Terminal Lecteur incompatible"
            Case 64513
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Erreur caractéristique regroupement fichier."
            Case 64514
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Incohérence entre le nombre de lots et la taille de l'ensemble des lots"
            Case 64768
                ' 64768 is 0xFD00 and 65023 below is 0xFDFF. Both sit inside the FDii range but
                ' keep their own texts.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Pas d'ARL dans le fichier de retour."
            Case 65023
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Contenu du 255ème ARL incorrect ou nombre d'ARL trop important dans le fichier de retour"
            Case 65024
                ' 65024 is 0xFE00. Its prefix "FE0" is in no range.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Champ de données incorrect."
            Case 65280
                ' 65280 is 0xFF00 and the cases from 65314 to 65319 are 0xFF22 to 0xFF27. All of
                ' them fall inside the FF0 to FFF range but have their own texts.
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Le lecteur est en mode de sécurisation des lots en série."

            Case 65314
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Section MGC absente, ou clé RepertoireConfigTrace absente, ou fichier log4crc.xml non trouvé à l’emplacement indiqué par la clé RepertoireConfigTrace."
            Case 65315
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Fonctionnalité non gérée par les lecteurs PC/SC."
            Case 65316
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Interface Full PC/SC : Ressource CPS déjà prise en exclusivité par cette instance de SSV."
            Case 65317
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Interface Full PC/SC : Problème de chargement de la librairie cryptographique ou erreur retournée par la librairie cryptographique."
            Case 65318
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Les certificats de chiffrement utilisés sont révoqués, vous devez les remplacer." + vbCrLf + _
                        "Veuillez contacter votre éditeur"

            Case 65319
                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "Type de lecteur incorrect : le lecteur, utilisé pour sécuriser la facture en mode désynchronisé avec CPS, est de type (PC/SC, Terminal Lecteur) différent de celui utilisé pour réaliser la première sécurisation (avec la carte Vitale)."

                ' Value = 99999
            Case 99999
                ' This code is shown in decimal only, without the hex form used in every other
                ' message.
                libelleErreur = "Erreur SESAM-Vitale " & codeErreur & " : " + vbCrLf + _
                    "Fonction inexistante dans la bibliothèque SSVW32.DLL"

            ' Reached by any code without an exact Case. The nested Ifs test the three-digit
            ' prefix against ranges and single prefixes that never overlap, so at most one of them
            ' matches. Reordering these tests would change no result.
            Case Else

                ' Cas general
                Dim hexa As String
                ' Reused for each test in turn. Each assignment replaces the previous result
                ' before the matching If reads it.
                Dim dansPlage As Boolean
                ' le 1er truc correspond a l entier le plus significatif
                hexa = Hex(codeErreur)
                ' Only the first three digits of the padded hex text are tested. The fourth digit
                ' is the i in the messages below. Example: 54802 is 0xD612, whose prefix "D61"
                ' selects the D61i text for file 2. Hex text longer than four digits is tested on
                ' its three leading digits. A negative code not listed above, such as -12
                ' ("FFFFFFF4"), has the prefix "FFF" and lands in the internal error branch.
                hexa = Left(HexaSur4(hexa), 3)

                ' The ranges compare text, not numbers. This still follows numeric order because
                ' Hex gives uppercase digits, both sides are exactly three characters, and digits
                ' sort before letters.
                dansPlage = hexa >= "900" And hexa <= "9FF"
                ' Example: 0x9012 (36882) has the prefix "901", which lies in the 900 to 9FF
                ' range.
                If dansPlage = True Then
                    libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                        "9iii : Format du iiième champ de l'ensemble des groupes mémoires fournis en entrée non valide"
                Else
                    ' Example: 0xA005 (40965) has the prefix "A00" and gets this text. 0xA000
                    ' itself has its own Case above.
                    dansPlage = hexa >= "A00" And hexa <= "A7F"
                    If dansPlage = True Then
                        libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                            "Aiii : Identifiant du iiième groupe des groupes mémoires fournis en entrée non géré par la fonction"
                    Else
                        ' Example: 0xA805 (43013) has the prefix "A80", the first prefix of this
                        ' range, so it gets the field-count text.
                        dansPlage = hexa >= "A80" And hexa <= "AFF"
                        If dansPlage = True Then
                            libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                "A??? - A800 = i : Nombre de champs incorrect dans le ième groupe de la zone mémoire présentée en entrée"
                        Else
                            ' Example: 0xB003 (45059) has the prefix "B00" and gets the
                            ' missing-or-repeated group text.
                            dansPlage = hexa >= "B00" And hexa <= "BFF"
                            If dansPlage = True Then
                                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                    "Bnnn : Le groupe nnn de la zone présentée en entrée manque ou est présent plusieurs fois"
                            Else
                                ' Only codes from 0xD612 to 0xD61F reach this test, because 0xD610
                                ' and 0xD611 have their own Cases above.
                                dansPlage = hexa = "D61"
                                If dansPlage = True Then
                                    libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                        "D61i : Un fichier de tables externes du module STS no i est inaccessible"
                                Else
                                    ' Example: 0xD625 (54821) gets this text, while 0xD620 and
                                    ' 0xD621 take their exact Cases above.
                                    dansPlage = hexa = "D62"
                                    If dansPlage = True Then
                                        libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                            "D62i : La version d'un fichier de tables externes est incompatible avec la version du module STS no i"
                                    Else
                                        ' Example: 0xD632 (54834) gets this text. 0xD630 and
                                        ' 0xD631 have exact Cases above.
                                        dansPlage = hexa = "D63"
                                        If dansPlage = True Then
                                            libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                "D63i : Un fichier de tables externes du module STS no i n'est pas intègre"
                                        Else
                                            ' The D64 prefix behaves the same way: 0xD640 and
                                            ' 0xD641 keep their own texts, and the rest of 0xD64x
                                            ' lands here.
                                            dansPlage = hexa = "D64"
                                            If dansPlage = True Then
                                                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                    "D64i : Un fichier de tables externes du module STS no i n'est pas valide"
                                            Else
                                                ' Likewise for D65: 0xD650 and 0xD651 are matched
                                                ' earlier, and the other 0xD65x codes reach this
                                                ' text.
                                                dansPlage = hexa = "D65"
                                                If dansPlage = True Then
                                                    libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                        "D65i : Un fichier de tables externes du module STS no i n'est pas complet"
                                                Else
                                                    ' No exact Case above uses the D66 prefix, so every
                                                    ' code from 0xD660 to 0xD66F gets this text.
                                                    dansPlage = hexa = "D66"
                                                    If dansPlage = True Then
                                                        libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                            "D66i : Le nom d'un fichier de tables externes du module STS no i est différent de celui indiqué dans son entête"
                                                    Else
                                                        ' Example: 0xDFE3 (57315) gets this text. 0xDFEF
                                                        ' (57327) has its own Case above.
                                                        dansPlage = hexa = "DFE"
                                                        If dansPlage = True Then
                                                            libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                "DFEi : Erreur interne du module STS no i"
                                                        Else
                                                            ' Example: 0xE005 (57349) has the prefix "E00". The
                                                            ' span covers 0xE000 to 0xE0FF.
                                                            dansPlage = hexa >= "E00" And hexa <= "E0F"
                                                            If dansPlage = True Then
                                                                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                    "E0ii : Groupe 1610 de la prestation ii présentée en entrée incorrect OU incompatibilité 1610/1620/1810 en entrée des STS"
                                                            Else
                                                                ' Example: 0xE205 (57861) has the prefix "E20".
                                                                dansPlage = hexa >= "E20" And hexa <= "E2F"
                                                                If dansPlage = True Then
                                                                    libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                        "E2ii : Valeur du iième champ incorrecte"
                                                                Else
                                                                    ' Example: 0xF612 (62994) has the prefix "F61".
                                                                    ' 0xF600 (62976) has the prefix "F60" and a Case of
                                                                    ' its own.
                                                                    dansPlage = hexa = "F61"
                                                                    If dansPlage = True Then
                                                                        libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                            "F61i : Le fichier contenant les tables SSV, identifié par i est inaccessible"
                                                                    Else
                                                                        ' No exact Case above uses the prefixes F61 to F66,
                                                                        ' so every code from 0xF610 to 0xF66F lands in one
                                                                        ' of these six texts.
                                                                        dansPlage = hexa = "F62"
                                                                        If dansPlage = True Then
                                                                            libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                "F62i : Le fichier contenant les tables SSV, identifié par i est incompatible avec la bibliothèque"
                                                                        Else
                                                                            dansPlage = hexa = "F63"
                                                                            If dansPlage = True Then
                                                                                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                    "F63i : Le fichier contenant les tables SSV, identifié par i est non intègre"
                                                                            Else
                                                                                dansPlage = hexa = "F64"
                                                                                If dansPlage = True Then
                                                                                    libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                        "F64i : Le fichier contenant les tables SSV, identifié par i a une structure interne incorrecte"
                                                                                Else
                                                                                    dansPlage = hexa = "F65"
                                                                                    If dansPlage = True Then
                                                                                        libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                            "F65i : Des tables du fichier contenant les tables SSV identifié par i n'ont pas pu être chargée"
                                                                                    Else
                                                                                        dansPlage = hexa = "F66"
                                                                                        If dansPlage = True Then
                                                                                            libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                                "F66i : Le nom du fichier contenant les tables SSV identifié par i est incorrect"
                                                                                        Else
                                                                                            ' Example: 0xF804 (63492) has no Case of its own, so
                                                                                            ' its prefix "F80" gives this generic text. 0xF800
                                                                                            ' to 0xF803, 0xF807 and 0xF810 have specific ones.
                                                                                            dansPlage = hexa >= "F80" And hexa <= "F8F"
                                                                                            If dansPlage = True Then
                                                                                                libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                                    "Erreur de paramètre"
                                                                                            Else
                                                                                                ' Covers two leading digits, F9 and FA, that is
                                                                                                ' 0xF900 to 0xFAFF. Example: 0xF905 (63749) has the
                                                                                                ' prefix "F90".
                                                                                                dansPlage = hexa >= "F90" And hexa <= "FAF"
                                                                                                If dansPlage = True Then
                                                                                                    libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                                        "F??? - F900 = i : ième groupe de données non valide ou mal positionné dans la zone d'entrée"
                                                                                                Else
                                                                                                    ' Example: 0xFD05 (64773) gets this text. 0xFD00 and
                                                                                                    ' 0xFDFF have their own Cases.
                                                                                                    dansPlage = (hexa >= "FD0") And (hexa <= "FDF")
                                                                                                    If dansPlage = True Then
                                                                                                        libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                                            "FDii : Contenu du iième ARL incorrect"
                                                                                                    Else
                                                                                                        ' Besides 0xFF00 to 0xFFFF, every negative code
                                                                                                        ' without its own Case reaches this text, because
                                                                                                        ' Hex gives it eight digits starting with "FFF".
                                                                                                        ' Example: 0xFF10 (65296) lands here.
                                                                                                        dansPlage = (hexa >= "FF0") And (hexa <= "FFF")
                                                                                                        If dansPlage = True Then
                                                                                                            libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ") : " + vbCrLf + _
                                                                                                                    "Erreur interne aux services SESAM-Vitale"
                                                                                                        Else
                                                                                                            ' A code that matches nothing gets only its number,
                                                                                                            ' with no explanation. Examples are 3 (prefix "000")
                                                                                                            ' and 0x1234 (prefix "123").
                                                                                                            libelleErreur = "Erreur SESAM-Vitale 0x" + Hex(codeErreur) + " (" & codeErreur & ")"
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
        End Select

        ' Len of a Nothing string is 0 in Visual Basic, so an omitted or Nothing Fnct falls back
        ' to the generic title.
        If Len(Fnct) > 0 Then
            ' Fnct is ByRef but is only read here, so the caller's variable is left as it was.
            stitre = Fnct
        Else
            ' Used when the caller names no function, so the box still has a title.
            stitre = "Une Erreur SESAM-Vitale a été rencontrée"
        End If
        ' Any nonzero Short counts as True here. The message is stored in both branches, so a
        ' caller that suppresses the box can still read it afterwards.
        If bDisplay Then
            ' Converted from Object back to a MsgBoxStyle when passed to MsgBox.
            Style = MsgBoxStyle.Exclamation
            ' The current cursor, which may be a wait cursor during a card or library call, is
            ' swapped for the default pointer while the modal box is up. It is put back once the
            ' user closes the box.
            OldCursor = System.Windows.Forms.Cursor.Current
            ' Set just before the box appears and restored just after it closes, so the swap lasts
            ' only while the box is up.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Stored before the modal box opens, so the text is already in place while the user
            ' reads it.
            SSV_LibelleDerniereErreur = libelleErreur
            ' Blocks until the user closes the box, so the caller resumes only after that.
            MsgBox(libelleErreur, Style, stitre)
            ' Puts back the cursor saved above, for instance a wait cursor during a long library
            ' call.
            System.Windows.Forms.Cursor.Current = OldCursor
        Else
            ' Stores the message with no user interaction. Callers that pass a zero bDisplay rely
            ' on this to show or log the text themselves.
            SSV_LibelleDerniereErreur = libelleErreur
        End If

        ' Returns the input code whatever was displayed, so a wrapped call's result can still be
        ' compared with 0.
        Return codeErreur

    End Function

    ''' <summary>
    ''' Pads hex text on the left with zeros to four characters, so "F5" becomes "00F5". Longer text
    ''' is returned whole and never cut, and empty text gives "0000". p is read but not modified,
    ''' even though it is ByRef.
    ''' </summary>
    Public Function HexaSur4(ByRef p As String) As String
        '=================================================================
        ' Ajuste une chaine issue d'un conversion Hexa à 4 caractères
        '=================================================================

        Dim res As String
        ' Copies p so the loop below builds its result without touching the caller's string.
        res = p
        ' Runs 4 minus Len(res) times when that is positive. Example: Hex(5) is "5", three zeros
        ' are added and the result is "0005", whose prefix is "000". For "1869F" (99999) the loop
        ' never runs.
        Do While Len(res) < 4
            ' Each pass adds exactly one zero at the front, so no more than four zeros are ever
            ' added.
            res = "0" & res
        Loop
        ' Assigning to the function's name sets its return value, which End Function then returns.
        HexaSur4 = res

    End Function

    ''' <summary>
    ''' Ends the FISISV32 library session before the application closes. After this, TrapSSVError
    ''' reports code 62976 for a service called before initialisation or after termination.
    ''' </summary>
    Public Sub LibererResourcesAvantFermeture()
        ' The return code of FISISV_TermLIB is discarded here. A failure at shutdown is neither
        ' shown nor stored in SSV_LibelleDerniereErreur.
        FISISV_TermLIB()
    End Sub

End Module
