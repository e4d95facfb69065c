' The S_BCB structures and enumerations (parameters, patient and prescription of the BCB entry),
' written from the fields that S_BCB, frmBCB, OrdoStruct and Form4ord read and set.
Partial Module S_BCB

    ''' <summary>
    ''' Members take the values 0 to 9 in declared order, so inserting or reordering members changes
    ''' the numbers behind each name.
    ''' </summary>
    Public Enum eLibelle
        Produit
        Commercial
        CommercialAvecConditionnement
        abrege
        AbregeAvecConditionnement
        duree
        Moment
        specification
        UnitePrise
        DCI
    End Enum

    ''' <summary>How a product is labelled ([BCB] affichagelibelle, read by S_BCB_LireLibelle): 0 the product label, 1 the common name, 2 the common name with the product in brackets.</summary>
    Public Enum eoptionlibelle
        produitseul = 0
        bcb = 1
        commevidal = 2
    End Enum

    ''' <summary>
    ''' pMoment is 0 and pDuree is 1.
    ''' </summary>
    Public Enum eListePosologie
        pMoment
        pDuree
    End Enum

    ''' <summary>
    ''' Display settings, alert switches and HTML template fields, followed by the state of the
    ''' entry in progress. As a structure, it is copied field by field on assignment.
    ''' </summary>
    Public Structure tBCBparams
        Dim IxranixIni As String
        Dim DossierBCB As String
        Dim DossierBCB_IxraNix As String
        Dim MinLettreRecherche As Short
        Dim AfficherBoitage As Boolean
        Dim AfficherPrix As Boolean
        Dim AfficherPrix_U As Boolean
        Dim DesactiverAlertesSurInteractions As Boolean
        Dim DesactiverAlertesSurAllergies As Boolean
        Dim DesactiverAlertesSurContreIndications As Boolean
        Dim DesactiverAlertesSurSurdosage As Boolean
        Dim DesactiverAlertesSurIPC As Boolean
        Dim Monnaie As String
        Dim MaxListe As Short
        Dim MaxProduits As Short
        Dim NiveauPrechargTreeview As Short
        Dim NiveauMaxTreeview As Short
        Dim CSS_monographie As String
        Dim HTML_vide As String
        Dim HTML_liens As String
        Dim HTML_liens_ligne As String
        Dim HTML_commentaire As String
        Dim RacineLien As String
        Dim HTMLTMP_monographie As String
        Dim HTMLTMP_SMR As String
        Dim HTMLTMP_ipc_produit As String
        Dim HTMLTMP_commentaire As String
        Dim HTMLTMP_interactions As String
        Dim HTMLTMP_allergies As String
        Dim HTMLTMP_contreindicationsCI As String
        Dim HTMLTMP_contreindicationsPE As String
        Dim HTMLTMP_contreindicationsGrossesse As String
        Dim HTMLTMP_surdosage As String
        Dim HTMLTMP_ipc_ordo As String
        '-- saisie en cours
        Dim OngletDefaut As Short
        ''' <summary>
        ''' idLigneOrdo is text here but an Integer in tBCBtraitementEC and tBCBligneOrdonnance, so
        ''' comparisons between them need a conversion.
        ''' </summary>
        Dim idLigneOrdo As String
        Dim AutoriserAjouter As Boolean
        Dim AutoriserModifier As Boolean
        Dim AutoriserSupprimer As Boolean
        Dim PoidsOuTailleModifies As Boolean
        Dim BCB_ResultatSaisie As Boolean
        Dim SaisieEnCours As Boolean
        Dim ModeControle As Boolean
    End Structure

    ''' <summary>
    ''' An allergy or a pathology of the patient: its code, label and origin ("AMM", "CIM10", ...).
    ''' </summary>
    Public Structure tBCBdonneePatient
        Dim Code As String
        Dim Libelle As String
        Dim Origine As String
    End Structure

    Public Structure tBCBtraitementEC
        Dim cip As String
        Dim idLigneOrdo As Integer
    End Structure

    ''' <summary>
    ''' The three arrays stay Nothing until they are sized. Copying a tBCBpatient copies the array
    ''' references and the BaseIxraNix reference, so both copies share the same elements and the
    ''' same database object.
    ''' </summary>
    Public Structure tBCBpatient
        Dim BaseIxraNix As DAO.Database
        Dim Identifiant As Integer
        Dim Titre As String
        Dim nom As String
        Dim prenom As String
        ''' <summary>
        ''' When unset, this holds the default Date value, not Nothing.
        ''' </summary>
        Dim Datenaissance As Date
        Dim AgeMois As Integer
        Dim LibelleAge As String
        Dim tailleCm As Single
        Dim poidsKg As Single
        Dim IMC As String
        Dim SurfaceCorporelle As String
        Dim Sexe As String
        ''' <summary>
        ''' Allaitement and Grossesse are Integers, not Booleans.
        ''' </summary>
        Dim Allaitement As Integer
        Dim Grossesse As Integer
        Dim SemainesGrossesse As Integer
        Dim InsuffisanceHepatique As String
        Dim ClairanceCreatinine As String
        Dim allergies() As tBCBdonneePatient
        Dim Pathologies() As tBCBdonneePatient
        Dim TraitementsEC() As tBCBtraitementEC
    End Structure

    Public Structure tBCBligneOrdonnance
        Dim idLigneOrdo As Integer
        Dim TypeCode As String
        Dim Code As String
        Dim Libelle As String
        Dim Posologie As String
        Dim Commentaire As String
        Dim Presentation As String
        Dim NombreUP As String
        Dim NbRenouv As String
        Dim prix As Single
        Dim dateDebut As Date
        Dim TexteRTFOrigine As String
        Dim MotifNonSubstitution As String
        Dim RTU As Boolean
        Dim TrtAntiBio As Boolean
        Dim HAMM As Boolean
        Dim MEX As Boolean
        Dim NonRemb As Boolean
        Dim HN As Boolean
        Dim codeLPP As String
        Dim libelleLPP As String
        Dim AAC As Boolean
        Dim BIO As Boolean
        Dim PRO As Boolean
        Dim AAP As Boolean
        Dim ABS As Boolean
        Dim PR As Boolean
        Dim endc As Boolean
        Dim FlgTSO As Boolean
        Dim FlgPharmaciePossible As Boolean
        Dim lignedci As bcb.Type_CodeLibelle
        ''' <summary>
        ''' PosoReference and PosoSaisie use the Type_Posologie that S_BCB_resultattotypeposologie
        ''' fills and S_BCB_typeposologietostring writes. The PosoDec pair uses the Type_PosoDec of
        ''' its own reader.
        ''' </summary>
        Dim PosoReference As bcb.Type_Posologie
        Dim PosoSaisie As bcb.Type_Posologie
        Dim PosoDecReference As bcb.Type_PosoDec
        Dim PosoDecSaisie As bcb.Type_PosoDec
    End Structure

    Public Structure tBCBordonnance
        Dim IdOrdo As Integer
        Dim TexteRTFOrigine As String
        Dim BCB_LigneOrdonnance() As tBCBligneOrdonnance
        Dim Interactions() As bcb.Type_Interaction2
        ''' <summary>
        ''' ContreIndications and ControleAllergies have the element types filled by
        ''' S_BCB_resultattotableautypeCIProfil2 and S_BCB_resultattotableautypecontroleallergie,
        ''' which size the array to one element per line.
        ''' </summary>
        Dim ContreIndications() As bcb.Type_CIProfil2
        Dim ControleAllergies() As bcb.Type_ControleAllergie
        Dim TraitementsEC() As tBCBtraitementEC
    End Structure

End Module
