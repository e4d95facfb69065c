Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' The program's shared variables: the open databases, the messages of the current dialog, the
''' paths and options read from the ini files at start, and the structures that several screens
''' pass to each other. The screens and modules read them unqualified or as Declaration.name.
''' </summary>
Module Declaration

    ' ---- Databases ----
    Public mydb As DAO.Database
    ''' <summary>
    ''' Each database here stays Nothing until some code opens one into it, so a member call on one
    ''' that was never opened throws NullReferenceException.
    ''' </summary>
    Public mydbc As DAO.Database
    Public mydbag As DAO.Database
    Public db As DAO.Database
    Public BioBd As DAO.Database
    Public db_hprim As DAO.Database
    ''' <summary>
    ''' Held as Object with the DAO dbSeeChanges value, so it can be given as the options argument
    ''' of OpenRecordset; DAO asks for this option on SQL Server tables with an identity column
    ''' reached through ODBC, and with it an edit fails if another user changed the row meanwhile.
    ''' </summary>
    Public dbOptions As Object = DAO.RecordsetOptionEnum.dbSeeChanges
    ''' <summary>
    ''' The one ADO connection, beside the DAO databases above; it is Nothing until opened.
    ''' </summary>
    Public db7 As ADODB.Connection
    Public g_mdb_open As Boolean
    ''' <summary>
    ''' These strings start as "" rather than Nothing, as most strings of the module do, so member
    ''' calls such as .Length or .Substring on them don't throw before a value is set.
    ''' </summary>
    Public g_SQL_path As String = ""
    Public g_SQL_string As String = ""


    ' Recordsets shared by the screens.
    Public mycombomedtrait As DAO.Recordset
    ''' <summary>
    ''' Each recordset is one shared object: a screen that moves, edits or closes it changes the
    ''' current record seen by every other screen reading the same variable.
    ''' </summary>
    Public myspe As DAO.Recordset
    Public mydynalist As DAO.Recordset
    Public mydy As DAO.Recordset
    Public BioTs As DAO.Recordset
    Public BioDs As DAO.Recordset
    Public BioMs As DAO.Recordset
    Public BioPs As DAO.Recordset
    Public BioDDs As DAO.Recordset
    Public BioHisto As DAO.Recordset
    Public BioRl As DAO.Recordset
    Public BIORE As DAO.Recordset
    Public BIORERECH As DAO.Recordset
    Public BIOREt As DAO.Recordset
    Public BioEx As DAO.Recordset
    Public BioFam As DAO.Recordset
    Public BioLigne As DAO.Recordset
    Public BioReEx As DAO.Recordset
    Public BioReFam As DAO.Recordset
    Public BioRs As DAO.Recordset
    ' The results of the biology exam shown, and whether an earlier prescription is being changed.
    Public BioTab As New List(Of Teleservices.CommunBiologie.type_biologie)
    Public ModifOldPresc As Boolean
    Public l_FisiOldPresc_sel As Boolean
    ''' <summary>
    ''' Arrays declared without bounds, like this one, are Nothing until a ReDim or an assignment,
    ''' so UBound or an index on them throws before then.
    ''' </summary>
    Public situcps() As SSVBloc

    ' ---- Messages and dialogs ----
    Public Msg As String = ""
    Public Title As String = ""
    ''' <summary>
    ''' Response and DgDef are Object, so with Option Strict Off they take any value and conversions
    ''' on them are done at run time, failing there rather than at compile time.
    ''' </summary>
    Public Response As Object
    Public DgDef As Object
    ''' <summary>
    ''' Five message strings, g_MSG0 to g_MSG4, held as separate variables rather than an array, so
    ''' code reaches each by its name and can't fill them in a loop.
    ''' </summary>
    Public g_MSG0 As String = ""
    Public g_MSG1 As String = ""
    Public g_MSG2 As String = ""
    Public g_MSG3 As String = ""
    Public g_MSG4 As String = ""
    Public g_MSG_titre As String = ""
    Public vMSG As Integer
    Public g_MDI_titre As String = ""
    ''' <summary>
    ''' type_MSG_C is a class, so this single instance, made when the module starts, is shared:
    ''' every screen reading v_type_MSG_C sees the fields that the last writer left.
    ''' </summary>
    Public v_type_MSG_C As New type_MSG_C
    ''' <summary>
    ''' A module-level x: in any procedure of the program that declares no local x, an unqualified x
    ''' reads and writes this shared Integer.
    ''' </summary>
    Public x As Integer
    Public vnba As Integer
    Public varparam As Object
    Public vtitre As String = ""
    Public g_echec As Boolean
    Public vardel As Integer
    Public varidel As Integer
    Public IsSuspect As Boolean
    ' The colours of VB6 (OLE values).
    Public Const vbBlack As Integer = &H0
    Public Const vbRed As Integer = &HFF
    Public SaveToolbarSubKey_doc As String = ""

    ''' <summary>The database engine of the program (the library's single DAO engine).</summary>
    Public ReadOnly Property DBEngine As DAO.DBEngine
        Get
            ' Reads the library's engine on each call, so every caller shares that one engine
            ' object rather than one made here.
            Return Teleservices.UpgradeSupport.DAODBEngine_definst
        End Get
    End Property

    ' ---- The user, the workstation and the ini files ----
    ' The user's ini is the one the library keeps (structures_publiques_generales.Filenameini), so
    ' the program and the library always read the same file.
    Public Property FileNameini As String
        Get
            ' Nothing is stored in this module: get and set pass straight through to the library's
            ' field, so a value set by either side is what the other reads next.
            Return structures_publiques_generales.Filenameini
        End Get
        Set(ByVal value As String)
            ' No check is made here; whatever string is given, Nothing included, goes to the
            ' library as is.
            structures_publiques_generales.Filenameini = value
        End Set
    End Property
    Public appnameini As String = ""
    Public FileNameUser As String = ""
    ''' <summary>
    ''' Starts as the string "0" rather than "", so a test against "" finds it set even before any
    ''' user is read.
    ''' </summary>
    Public G_IdentUser As String = "0"
    Public G_profilUser As String = ""
    Public g_ChangeUser As Boolean
    Public varposte As String = ""
    Public varnomdoc As String = ""
    Public varprenomdoc As String = ""
    Public varconsultant As String = ""
    Public g_NumPC As String = ""
    Public g_version As String = ""
    Public vardemo As Integer
    Public siteinternet As String = ""
    Public var_Log_SV As String = ""
    Public cheminDossierServeur As String = ""


    ' ---- Paths ([path] and the other sections of the user ini) ----
    Public varpathdb As String = ""
    Public varpathcdb As String = ""
    Public varpathdbc As String = ""
    Public varpathdbbio As String = ""
    Public varpathdata As String = ""
    Public varpathflash As String = ""
    Public varpathelp As String = ""
    Public varpathmod As String = ""
    Public varpathcou As String = ""
    Public varpathcro As String = ""
    Public varpathcertif As String = ""
    Public varrepcorres As String = ""
    Public varscanexe As String = ""
    Public varscantitre As String = ""
    Public varscanclass As String = ""
    Public varscanextension As String = ""
    Public utiliseWIA As Boolean
    Public g_fisibackup As String = ""
    Public g_msgbackup As Integer
    Public g_posoFileName As String = ""
    Public g_banque As String = ""
    Public g_bdag As String = ""
    Public g_pratag As String = ""
    Public g_export As String = ""
    Public g_sufixe As String = ""
    Public g_cptamo As String = ""
    Public g_cptrecette As String = ""
    Public vnomini As String = ""
    Public g_file As String = ""
    ''' <summary>
    ''' Another unbounded array: Nothing until filled, so UBound on it throws before then.
    ''' </summary>
    Public list_files() As String

    ' Programs of the toolbar ([toolbar] ...pathexe and their names).
    Public vaccesspathexe As String = ""
    Public vagendapathexe As String = ""
    Public vag2035pathexe As String = ""
    Public vbnotepathexe As String = ""
    Public vcalcupathexe As String = ""
    Public vexcelpathexe As String = ""
    Public vfisipadpathexe As String = ""
    Public vwordpathexe As String = ""
    Public vcomptapathexe As String = ""
    Public vb1pathexe As String = ""
    Public vb2pathexe As String = ""
    Public vb3pathexe As String = ""
    ''' <summary>
    ''' Names in the same order as the twelve paths above; a pair is matched only by its prefix, so
    ''' a new program needs both a path and a name variable.
    ''' </summary>
    Public vaccessname As String = ""
    Public vagendaname As String = ""
    Public vag2035name As String = ""
    Public vbnotename As String = ""
    Public vcalcuname As String = ""
    Public vexcelname As String = ""
    Public vfisipadname As String = ""
    Public vwordname As String = ""
    Public vcomptaname As String = ""
    Public vb1name As String = ""
    Public vb2name As String = ""
    Public vb3name As String = ""

    ' ---- Lookup tables named in the ini (readinitables) ----
    Public vtb_comboante As String = "comboante"
    Public vtb_comboantechi As String = "comboantechi"
    Public vtb_comboanteob As String = "comboanteob"
    Public vtb_comboantefa As String = "comboantefa"
    Public vtb_comboantetrans As String = "comboantetrans"
    Public vtb_comboante5 As String = "comboante5"
    Public vtb_comboallerg As String = "comboallerg"
    Public vtb_comboordo As String = "comboordo"
    Public vtb_comboposo As String = "comboposo"
    Public vtb_comboexamen As String = "comboexamen"
    Public vtb_confautre As String = "confautre"
    Public vtb_correstype As String = "correstype"
    Public vtb_combocertif As String = "combocertif"
    Public vtb_recherchetype As String = "recherchetype"
    Public vtb_flashtype As String = "flashtype"
    Public vtb_comboconsult As String = "comboconsult"
    Public vtb_comboconsultype As String = "comboconsultype"
    Public vtb_combocourrier As String = "combocourrier"
    Public vtb_posologies As String = "posologies"
    Public vtb_tableorigine As String = ""
    Public tableorigine As String = ""

    ' ---- Options read at start ----
    Public varoption1 As String = ""
    Public varlistecol3 As String = ""
    Public varlcoche As String = ""
    Public varcoche As String = ""
    Public varmecoche As String = ""
    ''' <summary>
    ''' These Object options are late bound: they stay Nothing until set, and reading one as a
    ''' number or a string is converted at run time.
    ''' </summary>
    Public vtmpmovelist As Object
    Public vnbrmovelist As Object
    Public vaftersave As String = ""
    Public vordottxdef As String = ""
    Public vcouttxdef As String = ""
    Public vcrottxdef As String = ""
    Public vconfttxdef As String = ""
    Public vcerttxdef As String = ""
    Public vcorttxdef As String = ""
    Public vflashttxdef As String = ""
    Public vactiflash As Integer
    ''' <summary>
    ''' Fifteen strings, vT0 to vT14, held apart rather than in an array, so code reaches each by
    ''' its name, not by an index.
    ''' </summary>
    Public vT0 As String = ""
    Public vT1 As String = ""
    Public vT2 As String = ""
    Public vT3 As String = ""
    Public vT4 As String = ""
    Public vT5 As String = ""
    Public vT6 As String = ""
    Public vT7 As String = ""
    Public vT8 As String = ""
    Public vT9 As String = ""
    Public vT10 As String = ""
    Public vT11 As String = ""
    Public vT12 As String = ""
    Public vT13 As String = ""
    Public vT14 As String = ""
    Public Vsepaposo As String = ""
    Public Vsepaposo2 As String = ""
    Public vctlinter As String = ""
    Public vctlcip As Boolean
    Public vtypevidal As String = ""
    Public g_typevidal As Integer
    ''' <summary>
    ''' vseuil, tauxeuro, g_souche and g_format are Object, so each can hold a number, a string or
    ''' Nothing, with conversions done when used.
    ''' </summary>
    Public vseuil As Object
    Public tauxeuro As Object
    Public g_souche As Object
    Public g_format As Object
    Public g_asc_num As Integer = 209
    Public g_num_medic As Boolean
    Public g_save_num_medic As Boolean
    Public g_sautposo As Boolean
    Public g_posoauto As Boolean
    Public g_ttes_ordo As Integer
    Public g_ttes_consult As Boolean
    Public g_nbs_ordo As Integer
    Public g_nbs_consult As Integer
    Public g_gestionum As Boolean
    Public g_ordo_A4 As Boolean
    Public g_ordoA_A4 As Boolean
    Public vordopoid As Boolean
    Public Varconsultantcons As Boolean
    Public Varconsultantordo As Integer
    Public vsupconsultold As Boolean
    Public vmsgsave As Boolean
    Public vmsgcancel As Boolean
    Public vstyletext As Boolean
    Public vstylelist As Boolean
    Public g_police_resize As Boolean
    Public g_police_bold As Boolean
    Public g_textsize As Integer
    Public g_combosize As Integer
    Public g_tmpsupobjet As Integer
    Public g_tempoAffichage As Integer
    Public g_viewlink As Boolean
    Public g_modecache As Boolean
    Public g_dnaiss_plus As Boolean
    Public g_ger_doublon As Integer
    Public g_archisupp As Integer
    Public g_date_coche As Boolean
    Public g_ordre_coche As Boolean
    Public g_maj_adresse As Boolean
    Public g_maj_prenom As Boolean
    Public g_belge As Boolean
    Public g_degrade As Boolean
    Public g_word As Boolean
    Public g_directprint As Boolean
    Public g_PDFprint As Boolean
    Public g_option_prescription As Boolean
    Public g_form_max As Boolean
    Public g_ger_resize As Boolean
    Public g_autochargeform2 As Boolean
    Public g_listeag As Boolean
    Public valarmobjet As Integer
    Public varhcompta As Integer
    Public vnewsexe As Integer
    Public voa As Integer

    ' Links to the outside services ([lien] keys of each section).
    Public g_lecteur_vital As Boolean
    Public g_lectureCPS As Boolean
    Public g_DMP As Boolean
    Public g_INSI As Boolean
    ' The right to see a patient's identity (names, birth date) unmasked: allowed, as every right the
    ' user's rights don't refuse (see Utilisateurs).
    Public g_droitINS As Boolean = True
    Public g_MAIL As Boolean
    ''' <summary>
    ''' g_MsSante and g_MsOrdo are Integer, not Boolean like their neighbours, so each can hold more
    ''' than two values.
    ''' </summary>
    Public g_MsSante As Integer
    Public g_MsOrdo As Integer
    Public g_SEGUR As Boolean
    Public g_Rofim As Boolean
    Public g_Synapse As Boolean
    Public g_ag2035 As Boolean
    Public varag2035b As Boolean
    Public g_lienagenda As Boolean
    Public g_lienag As Integer
    Public g_ccam As Boolean
    Public g_PR As Boolean
    Public gf_acteeuro As Boolean
    Public modeHAS As Boolean
    Public modeEprescription As Boolean
    Public cpspresente As Boolean
    Public consentementConsultationEPrescription As Boolean
    Public nouveauPatientAppelerINS As Boolean
    Public nouveauPatientAppelerVSM As Boolean

    Public ccmLance As Boolean
    Public optionConnectionSecrete As Boolean
    Public optionVisiblePatient As Boolean
    Public optionVisiblePS As Boolean
    Public optionCacherRepresentants As Boolean

    ' ---- The patient and the open screens ----
    Public identgene As String = ""
    Public identunique As String = ""
    ''' <summary>
    ''' Ident and varnumdossier are Object, so they take a number or a string and compare with late
    ''' binding; with Option Strict Off, "12" = 12 compares as numbers and is True.
    ''' </summary>
    Public Ident As Object
    Public varnumdossier As Object
    Public varformulaire As String = ""
    Public varchive As Boolean
    Public varnouveau As Integer
    Public varenregistrer As Integer
    ' -1 while a billing is being entered for the patient (the accounting screen).
    Public FCPTA As Integer
    Public varnosave As Integer
    Public varEXIT As Boolean
    Public varload As Integer
    Public varchangelist As Integer
    Public vargrid2modif As Integer
    Public varcomboante() As String
    Public myarraymedtrait() As String
    Public inloadform2 As Boolean
    Public g_en_recherche As Boolean
    Public g_nouveautotal As Boolean
    Public g_index_LVVM As Integer
    Public g_id As Integer
    Public g_order_by As String = ""
    Public g_doub_prenom As String = ""
    Public g_liste_cachee As Boolean
    Public g_requete As Boolean
    ''' <summary>
    ''' A Short holds -32768 to 32767; assigning a larger Integer to it throws OverflowException.
    ''' </summary>
    Public vadposo As Short
    Public g_sort As Integer
    Public g_col As Integer
    Public g_agdate As Object
    Public g_form2ws As Integer
    Public g_client_W As Integer
    Public g_client_H As Integer
    Public BCOLOR As Object
    ''' <summary>
    ''' Any form can be stored here; with Option Strict Off its members are found at run time, and a
    ''' member the stored form lacks throws MissingMemberException only when called.
    ''' </summary>
    Public myform As Object
    Public enresize As Boolean
    Public vkeycombo As Integer
    Public vdowncombo As Integer
    Public vexitloop As Integer
    Public vexit As Integer
    Public vbizone As Integer
    Public vindex As Object
    Public vy As Object
    Public vio As String = ""
    Public vordo As Object
    Public vopenconsult As Integer
    Public vdelobjlie As Integer
    Public vage As Integer
    Public l_ini_pos As Integer
    Public l_ini_lg As Integer
    Public EnCreationNouveauPatient As Boolean
    Public g_ObjetGo As String = ""
    Public g_ObjetGOOD_c As String = ""
    Public g_ObjetGOOD_o As String = ""
    Public g_OrdoTypeEncours As String = ""
    Public g_ident_ordo As Object
    Public varnewobjetconsult As Integer
    Public varnewobjetordo As Integer
    Public arraynewobjetconsult() As Integer
    Public arraynewobjetordo() As Integer
    ''' <summary>
    ''' Like BioTab, created with the module and never Nothing; the Personne items stay until
    ''' cleared.
    ''' </summary>
    Public colPersonnes As New List(Of Personne)
    ''' <summary>
    ''' A structure, so its fields start at zero; RichEdit reads cbSize to know which layout it is
    ''' given, so cbSize must be set to the structure's size before the structure goes with
    ''' EM_GETCHARFORMAT.
    ''' </summary>
    Public charf As CHARFORMAT2
    Public hImgLarge As Integer
    Public has_nbmedic1 As Integer
    Public has_nbmedic2 As Integer

    ' Text built by RTFmixer: the %RTFmixerN marks and what replaces each.
    Public g_index_RTFmixer As Integer
    ''' <summary>
    ''' g_mc_RTFmixer and g_remp_RTFmixer are read in parallel: the mark at an index is replaced by
    ''' the text at the same index, so both arrays need the same bounds.
    ''' </summary>
    Public g_mc_RTFmixer() As String
    Public g_remp_RTFmixer() As String

    ' The addressees of the letter being written.
    Public g_typeDesti() As type_desti

    ' The second letter screen (operative reports).
    Public Form8cro As Form7cou

    ''' <summary>One icon of the object bar of a screen: the object, its files and its picture.</summary>
    Public Structure type_liste_ico
        ''' <summary>
        ''' Strings in a structure can't have initializers, so these start as Nothing, not "".
        ''' </summary>
        Public ident_objet As String
        Public nomcomplet As String
        Public fichier_doc As String
        Public fichier_exe As String
        Public fichier_icone As String
        Public extract_icone As Integer
        Public nbr_ico As Integer
        Public Tag As String
    End Structure

    ''' <summary>One addressee of a letter.</summary>
    Public Structure type_desti
        ''' <summary>
        ''' As a structure, an element of g_typeDesti read into a variable is a copy; a change made
        ''' to that copy is lost unless it is written back to the array.
        ''' </summary>
        Public ident As String
        Public civilite As String
        Public Titre As String
        Public nom As String
        Public prenom As String
        Public adresse As String
        Public CP As String
        Public ville As String
        Public tel As String
        Public telp As String
        Public fax As String
        Public Email As String
    End Structure

    ''' <summary>How the icons of a screen's objects are loaded: their number and the file to open at once.</summary>
    Public Structure type_var_load
        ''' <summary>
        ''' nbr_ico is Short here but Integer in type_liste_ico; a value above 32767 carried from
        ''' one to the other throws OverflowException.
        ''' </summary>
        Public nbr_ico As Short
        Public autoload As Boolean
        Public file_exe As String
        Public file_doc As String
        Public Key As String
        Public Value As String
    End Structure

    ''' <summary>What show_liste_icon returns: the icons shown and the first one.</summary>
    Public Structure type_var_show
        Public ico_affiche As Short
        Public ico_afficha As Short
        Public data As Object
    End Structure

    ''' <summary>The answer of FormMSG_C: the text typed, its kind and the box ticked.</summary>
    Public Class type_MSG_C
        ''' <summary>
        ''' A new answer has MSG_C_name "", MSG_C_check 0 and MSG_C_type Nothing.
        ''' </summary>
        Public MSG_C_name As String = ""
        Public MSG_C_type As Object
        Public MSG_C_check As Integer
    End Class

    ''' <summary>What IsLink finds under the mouse in a text: a file, a web link, a mail address or an ePrescription.</summary>
    Public Structure ResultConstant
        ''' <summary>
        ''' The four flags are separate fields, and nothing in the structure keeps only one of them
        ''' True; a new value has all flags False and URL Nothing.
        ''' </summary>
        Public URL As String
        Public EstUnFichier As Boolean
        Public EstUnLiens As Boolean
        Public Email As Boolean
        Public Eprescription As Boolean
    End Structure

    ''' <summary>A value shown in a combo box with its description.</summary>
    Public Class ValueDescriptionPair
        Public Value As Object
        Public Description As String

        Public Sub New(ByVal NewValue As Object, ByVal NewDescription As String)
            Value = NewValue
            Description = NewDescription
        End Sub

        ''' <summary>
        ''' A combo box with no DisplayMember shows each item through ToString, so New
        ''' ValueDescriptionPair(3, "Trois") shows "Trois", while the selected item's Value gives
        ''' back 3.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ''' <summary>
    ''' Sequential keeps the fields in declaration order, as in the Win32 SHFILEINFO; CharSet.Auto
    ''' marshals the fixed strings as wide characters on Windows NT systems, 260 and 80 characters
    ''' long as in that structure.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Public Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Public Structure VERINFO
        Public Signature As Integer
        ''' <summary>
        ''' StrucVersionl and StrucVersionh are the low and high words of one 32-bit value, in that
        ''' order for the same little-endian reason.
        ''' </summary>
        Public StrucVersionl As Short
        Public StrucVersionh As Short
        Public FileVerPart2 As Short
        Public FileVerPart1 As Short
        Public FileVerPart4 As Short
        Public FileVerPart3 As Short
        Public ProductVerPart2 As Short
        Public ProductVerPart1 As Short
        Public ProductVerPart4 As Short
        Public ProductVerPart3 As Short
        Public FileFlagsMask As Integer
        Public FileFlags As Integer
        Public FileOS As Integer
        Public FileType As Integer
        Public FileSubtype As Integer
        Public FileDateMS As Integer
        Public FileDateLS As Integer
    End Structure

    ''' <summary>
    ''' cbSize must hold the structure's size, 8 bytes, before GetLastInputInfo is called; dwTime is
    ''' the tick count of the last input, so with a tick count of 100000 and dwTime 95000 the user
    ''' has been idle 5000 ms.
    ''' </summary>
    Public Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Public Structure CHARFORMAT2
        Public cbSize As Integer
        Public dwMask As Integer
        Public dwEffects As Integer
        Public yHeight As Integer
        Public yOffset As Integer
        Public crTextColor As Integer
        Public bCharSet As Byte
        Public bPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public szFaceName As String
        Public wWeight As Short
        Public sSpacing As Short
        Public crBackColor As Integer
        Public lcid As Integer
        Public dwReserved As Integer
        Public sStyle As Short
        Public wKerning As Short
        Public bUnderlineType As Byte
        Public bAnimation As Byte
        Public bRevAuthor As Byte
        Public bReserved1 As Byte
    End Structure

    ''' <summary>
    ''' plii is passed ByRef so that Windows writes dwTime into the caller's structure; the call
    ''' returns False when cbSize is wrong.
    ''' </summary>
    Public Declare Function GetLastInputInfo Lib "user32" (ByRef plii As LASTINPUTINFO) As Boolean
    ''' <summary>
    ''' The version calls go in this order: the size call gives the buffer length (0 when the file
    ''' has no version resource), GetFileVersionInfo fills a byte buffer of that length, and
    ''' VerQueryValue then finds a block inside that buffer; the A aliases take ANSI strings.
    ''' </summary>
    Public Declare Function GetFileVersionInfoSize Lib "version.dll" Alias "GetFileVersionInfoSizeA" (ByVal lptstrFilename As String, ByRef lpdwHandle As Integer) As Integer
    Public Declare Function GetFileVersionInfo Lib "version.dll" Alias "GetFileVersionInfoA" (ByVal lptstrFilename As String, ByVal dwHandle As Integer, ByVal dwLen As Integer, ByRef lpData As Byte) As Integer
    ''' <summary>
    ''' lplpBuffer receives an address inside the filled buffer, not a copy, so the buffer must stay
    ''' alive while the VERINFO is read from that address.
    ''' </summary>
    Public Declare Function VerQueryValue Lib "version.dll" Alias "VerQueryValueA" (ByRef pBlock As Byte, ByVal lpSubBlock As String, ByRef lplpBuffer As Integer, ByRef puLen As Integer) As Integer

End Module
