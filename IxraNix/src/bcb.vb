''' <summary>
''' Declares the managed side of the native bcb32.dll library: sequential-layout records that mirror
''' the memory the library reads and writes, and Declare functions bound to its exports by name.
''' Data goes in as codes, search strings, arrays of codes and by-value numbers. It comes back
''' through records passed by reference, arrays of records, output strings or the Integer each
''' function returns. Several records exist in two forms, such as Type_Statut and Type_Statut2 or
''' Type_Interaction and Type_Interaction2, and each form stays tied to the calls declared with it.
''' Apart from one program-wide Boolean, the module holds no state and runs no managed logic of its
''' own.
''' </summary>
Module bcb

    ''' <summary>
    ''' As a member of a Module this field is Shared: there is one value for the whole process, any
    ''' code in the program can see it, and it is False until something assigns it.
    ''' </summary>
    Public bcbtreenodedecharge As Boolean

#Region "Déclaration des types"

    ''' <summary>
    ''' No structure here carries a StructLayout attribute, so each one uses sequential layout. The
    ''' library sees the fields in declaration order, and each String is a pointer-sized slot.
    ''' Fields can be renamed freely because names are not marshaled. Reordering, inserting or
    ''' retyping a field shifts every later offset the library reads or writes.
    ''' </summary>
    Public Structure Type_Version
        ''' <summary>
        ''' Two string slots and nothing else, so the record is 8 bytes in a 32-bit process and 16
        ''' in a 64-bit one. Version_Bcb takes it by reference, so the library can write into both
        ''' slots.
        ''' </summary>
        Dim Creation As String
        Dim MiseAJour As String
    End Structure

    Public Structure Type_Identifiant
        ''' <summary>
        ''' Four string slots, 16 bytes in a 32-bit process, and IdentifiantProduit_Bcb fills one by
        ''' reference. Type_Identifiant2 is also four strings of the same size, but it is a separate
        ''' type tied to IdentifiantProduit2_Bcb.
        ''' </summary>
        Dim Libelle As String
        Dim UnitePresentation As String
        Dim UnitePrise1 As String
        Dim UnitePrise2 As String
    End Structure

    ''' <summary>
    ''' Integer code followed by a label. It is the element type of many calls, among them
    ''' PosoMoments_Bcb, PosoDurees_Bcb, PosoUnitesPrise_Bcb, LibelleExcipient_Bcb, LibellePA_Bcb,
    ''' Lexico_bcb and the Excipient, PA, Item and EEN searches.
    ''' </summary>
    Public Structure Type_Tableau
        ''' <summary>
        ''' Code sits at offset 0 and Libelle at 4, giving 8 bytes per element in a 32-bit process.
        ''' In a 64-bit process the pointer is aligned to 8, so Libelle moves to 8 and each element
        ''' grows to 16 bytes, with 4 bytes of padding after Code.
        ''' </summary>
        Dim Code As Integer
        Dim Libelle As String
    End Structure

    ''' <summary>
    ''' Element of the Condition array passed to Recherche_Bcb. Champ and Operation come before the
    ''' Code string and Qualifiant comes after it, all as 32-bit Integers.
    ''' </summary>
    Public Structure Type_Condition
        ''' <summary>
        ''' Worked offsets in a 32-bit process: Champ 0, Operation 4, the Code pointer 8 and
        ''' Qualifiant 12, for 16 bytes per condition. In a 64-bit process Code stays at 8 but takes
        ''' 8 bytes, so Qualifiant lands at 16 and the element is padded to 24.
        ''' </summary>
        Dim Champ As Integer
        Dim Operation As Integer
        Dim Code As String
        Dim Qualifiant As Integer
    End Structure

    Public Structure Type_CodeLibelle
        ''' <summary>
        ''' Both fields are Strings, so Code here is text, unlike the Integer Code of Type_Tableau.
        ''' ListeVoie_Bcb, ALD_Produits_Bcb, ListeALD3_Bcb, ListeValence_Bcb and ALD_CIM10_Bcb all
        ''' take arrays of this record, which is 8 bytes in a 32-bit process.
        ''' </summary>
        Dim Code As String
        Dim Libelle As String
    End Structure

    ''' <summary>
    ''' Valeur comes before Code, the reverse of Type_Tableau, where the Integer is first.
    ''' PosoListe2_Bcb and the ContreIndicationsProfil3 calls take arrays of this type, so the order
    ''' must be kept even though the two look alike.
    ''' </summary>
    Public Structure Type_CodeValeur
        ''' <summary>
        ''' Worked example: in a 32-bit process Valeur is the pointer at 0 and Code the Integer at
        ''' 4, 8 bytes in all. In a 64-bit process Valeur takes 0–7 and Code 8–11, and the record is
        ''' padded to 16 so the next element's pointer stays aligned.
        ''' </summary>
        Dim Valeur As String
        Dim Code As Integer
    End Structure

    Public Structure Type_CISP
        ''' <summary>
        ''' Two strings, so CISP codes travel as text. IndCISP_Bcb is declared with an array of
        ''' these records, and Type_IndEffCon embeds an array of them as a field.
        ''' </summary>
        Dim Code As String
        Dim Libelle As String
    End Structure

    ''' <summary>
    ''' The rates and dimensions are Single, while PrixAchatHT and the other prices are Strings. The
    ''' library therefore delivers the price as text, and any numeric use must parse it.
    ''' </summary>
    Public Structure Type_ProduitInfo
        ''' <summary>
        ''' All 22 fields are 4 bytes wide in a 32-bit process, so nothing is padded and the record
        ''' is 88 bytes. CodeLaboTitulaire sits at 24, TauxSS at 44, TauxTVA at 52, PrixAchatHT at
        ''' 56 and StockageFrigo at 84. InformationProduit_Bcb is declared with an array of this
        ''' record.
        ''' </summary>
        Dim CodeCIP As String
        Dim EAN1 As String
        Dim EAN2 As String
        Dim EAN3 As String
        Dim CodeForme As String
        Dim LibelleForme As String
        ''' <summary>
        ''' The two laboratory codes are Integers, whereas LibelleLaboratoire_Bcb,
        ''' LaboratoireProduits_Bcb and Laboratoire_Bcb handle laboratory codes as Strings. Moving a
        ''' code between them needs a conversion.
        ''' </summary>
        Dim CodeLaboTitulaire As Integer
        Dim LibelleLaboTitulaire As String
        Dim CodeLaboExploitant As Integer
        Dim LibelleLaboExploitant As String
        Dim CodeRemboursementSS As String
        Dim TauxSS As Single
        Dim CodeTauxTVA As String
        Dim TauxTVA As Single
        Dim PrixAchatHT As String
        ''' <summary>
        ''' The three dimensions and Contenance are consecutive Singles at 60, 64, 68 and 72 in a
        ''' 32-bit process. The unit of Contenance is separate text in ContenanceUnite, so the
        ''' number alone does not carry its unit.
        ''' </summary>
        Dim DimensionHauteur As Single
        Dim DimensionLargeur As Single
        Dim DimensionLongueur As Single
        Dim Contenance As Single
        Dim ContenanceUnite As String
        Dim DureeConservation As String
        Dim StockageFrigo As String
    End Structure

    Public Structure Type_Historique
        ''' <summary>
        ''' Nineteen strings and no numeric field, so the record is 76 bytes in a 32-bit process
        ''' with no padding. The dates, TarifLPP and CoeffDOM1 to CoeffDOM4 all arrive as text, so
        ''' any comparison or arithmetic on them must parse first.
        ''' </summary>
        Dim CodeLPP As String
        Dim DateDebut As String
        Dim DateFin As String
        Dim NaturePrestation As String
        Dim TopEntentePrealable As String
        Dim DateArreteMinisteriel As String
        Dim DatePublicationJO As String
        Dim IndicationPUsurFacture As String
        Dim TarifLPP As String
        Dim CoeffDOM1 As String
        Dim CoeffDOM2 As String
        Dim CoeffDOM3 As String
        Dim CoeffDOM4 As String
        Dim QteMaxDim As String
        Dim MontantMax As String
        Dim PU_Reglemente As String
        Dim CodeActe As String
        Dim LibelleActe As String
        Dim CodeSuspension As String
    End Structure


    Public Structure Type_ReferenceLPP
        ''' <summary>
        ''' Six strings, 24 bytes in a 32-bit process. AgeMaxi and DateFin are text here, so a
        ''' numeric age limit or a date comparison needs parsing.
        ''' </summary>
        Dim CodeLPP As String
        Dim LibelleLPP As String
        Dim DateFin As String
        Dim AgeMaxi As String
        Dim TypePrestationFournie As String
        Dim IndicationMedicale As String
    End Structure

    Public Structure Type_Lpp
        ''' <summary>
        ''' Long is 64 bits in .NET, so Ordre takes 8 bytes and gives the record 8-byte alignment.
        ''' In a 32-bit process the layout is Ordre at 0–7, CodeLPP at 8, Coefficient at 12,
        ''' Qualifiant at 16, padded to 24 bytes.
        ''' </summary>
        Dim Ordre As Long
        ''' <summary>
        ''' Qualifiant is a String here, while Type_Condition carries its Qualifiant as an Integer,
        ''' so the two same-named fields cannot be copied into each other directly.
        ''' </summary>
        Dim CodeLPP As String
        Dim Coefficient As Single
        Dim Qualifiant As String
    End Structure

    Public Structure Type_GeneriqueReferent
        ''' <summary>
        ''' In a 32-bit process the Integer GeneriqueOuReferent sits at 8, between two leading
        ''' strings and two trailing ones, for 20 bytes. ReferentGenerique_Bcb is declared with an
        ''' array of this record.
        ''' </summary>
        Dim CodeCIP As String
        Dim LibelleCIP As String
        Dim GeneriqueOuReferent As Integer
        Dim codegroupe As String
        Dim LibelleGroupe As String
    End Structure

    ''' <summary>
    ''' Three-string record returned by most product lists, such as RechercheProduitParPas_Bcb,
    ''' LaboratoireProduits_Bcb, PAProduits_Bcb, ExcipientProduits_Bcb and MedDCToCIP_Bcb.
    ''' </summary>
    Public Structure Type_Produit
        ''' <summary>
        ''' Three strings and nothing else: 12 bytes in a 32-bit process, 24 in a 64-bit one, with
        ''' no padding in either. It is also the element type of AspectProduits_Bcb,
        ''' ProduitMediel_Bcb, RechercheProduitParPas2_Bcb and RechercheNomLong_Bcb, and CIP codes
        ''' are carried in it as text.
        ''' </summary>
        Dim cip As String
        Dim Libelle As String
        Dim Commentaire As String
    End Structure

    Public Structure Type_Produit2
        ''' <summary>
        ''' The three leading Longs are 64-bit, so in a 32-bit process Flag, Nb_Boite and Taux_SS
        ''' take 0–23, Code_Classe sits at 24, Libelle_Classe at 28 and the five strings at 32 to
        ''' 48. The record ends at 52 and is padded to 56, because the Longs make it 8-byte aligned.
        ''' Type_Optimisation has fields of the same names as 32-bit values and is 40 bytes, so the
        ''' two are not interchangeable.
        ''' </summary>
        Dim Flag As Long
        Dim Nb_Boite As Long
        Dim Taux_SS As Long
        Dim Code_Classe As Integer
        Dim Libelle_Classe As Single
        Dim CIP As String
        Dim Libelle_Produit As String
        Dim Prix_Vente As String
        Dim Conditionnement As String
        Dim Laboratoire As String
    End Structure

    Public Structure Type_Pathologie
        ''' <summary>
        ''' Four strings, 16 bytes in a 32-bit process. The two pathology searches take arrays of
        ''' it, and LibellePathologie_Bcb fills a single one by reference, given a code.
        ''' </summary>
        Dim Code_Pathologie As String
        Dim Libelle_Pathologie As String
        Dim Code_CISP As String
        Dim Libelle_CISP As String
    End Structure

    ''' <summary>
    ''' The Retour record of both PosoDec_Bcb and PosoDec2_Bcb. Both declarations share this layout,
    ''' so a change here affects both.
    ''' </summary>
    Public Structure Type_PosoDec
        ''' <summary>
        ''' Worked layout in a 32-bit process: the ten Singles fill 0–39, Code_UP1 and Code_UP2 sit
        ''' at 40 and 44, and the five strings follow at 48 to 64, for 68 bytes without padding.
        ''' </summary>
        Dim Qte1UP1 As Single
        Dim Qte2UP1 As Single
        Dim MaxUP1 As Single
        Dim Qte1UP2 As Single
        Dim Qte2UP2 As Single
        Dim MaxUP2 As Single
        Dim UtilUP1 As Single
        Dim UtilUP2 As Single
        Dim NbUP1 As Single
        Dim NbUP2 As Single
        ''' <summary>
        ''' The unit codes are 32-bit Integers. LibelleUnitePrise_Bcb takes that type by value and
        ''' UnitesPrisesProduit_Bcb returns it by reference, so the codes pass between these calls
        ''' without conversion.
        ''' </summary>
        Dim Code_UP1 As Integer
        Dim Code_UP2 As Integer
        Dim PosologieUP1 As String
        Dim PosologieUP2 As String
        Dim Commentaire As String
        Dim Nombre_UnitesUP1 As String
        Dim Nombre_UnitesUP2 As String
    End Structure

    ''' <summary>
    ''' Passed by reference to PosoLoad_Bcb, PosoDec_Bcb, PosoDec2_Bcb, CheckPosologie_Bcb and
    ''' PosologiesMedecin_Bcb. A single layout serves all of them, with Singles and Integers
    ''' interleaved, so every field keeps its type and place.
    ''' </summary>
    Public Structure Type_Posologie
        ''' <summary>
        ''' Twenty 4-byte numbers come first, filling 0–79 in a 32-bit process. For example,
        ''' Code_Moment is at 40, Maximum at 56 and Nombre_Unites at 76. The five strings follow at
        ''' 80 to 96, for 100 bytes in all.
        ''' </summary>
        Dim Quantite1 As Single
        Dim Quantite2 As Single
        Dim Code_Unite_De_Prise As Integer
        Dim Code_Unite_De_Prise2 As Integer
        Dim P_Kg As Single
        Dim Adequation_UP1_UP2 As Integer
        Dim Combien1 As Integer
        Dim Combien2 As Integer
        Dim tous_les As Integer
        Dim Code_Duree1 As Integer
        Dim Code_Moment As Integer
        Dim Pendant1 As Integer
        Dim Pendant2 As Integer
        Dim Code_Duree2 As Integer
        Dim Maximum As Single
        Dim Maximum_Pds As Integer
        Dim Code_Duree3 As Integer
        Dim Code_Prise1 As Integer
        Dim Code_Prise2 As Integer
        Dim Nombre_Unites As Integer
        ''' <summary>
        ''' Code_Posologie is a String. PosoLoad_Bcb takes that type as its first argument and
        ''' Type_ListePosologie carries it, so a code from a posology list can be handed to
        ''' PosoLoad_Bcb without conversion.
        ''' </summary>
        Dim Code_Posologie As String
        Dim Code_CIP As String
        Dim Terrain As String
        Dim Code_Par As String
        Dim Commentaire As String
    End Structure

    ''' <summary>
    ''' Element type of ListeLien_Bcb and FicheTransparence_Bcb. Date_Renamed is a String here, so
    ''' the date arrives as text.
    ''' </summary>
    Public Structure Type_Lien
        ''' <summary>
        ''' Twelve strings, 48 bytes in a 32-bit process, so the arrays passed to ListeLien_Bcb and
        ''' FicheTransparence_Bcb hold their elements at a 48-byte stride.
        ''' </summary>
        Dim CodeLien As String
        Dim Source As String
        Dim Date_Renamed As String
        Dim Titre As String
        Dim Extension As String
        Dim T1 As String
        Dim T2 As String
        Dim T3 As String
        Dim T4 As String
        Dim T5 As String
        Dim T6 As String
        Dim T7 As String
    End Structure

    Public Structure Type_LienRA
        ''' <summary>
        ''' Same field names as Type_Lien, but Date_Renamed is a Date, an 8-byte value rather than a
        ''' string slot. This record's size and offsets therefore differ from Type_Lien, and the two
        ''' cannot stand in for each other.
        ''' </summary>
        Dim CodeLien As String
        Dim Source As String
        Dim Date_Renamed As Date
        Dim Titre As String
        Dim Extension As String
        Dim T1 As String
        Dim T2 As String
        Dim T3 As String
        Dim T4 As String
        Dim T5 As String
        Dim T6 As String
        Dim T7 As String
    End Structure

    Public Structure Type_LienJC
        ''' <summary>
        ''' Six strings, 24 bytes in a 32-bit process. Its fields match the first six of Type_Lien
        ''' in type and order, so its layout equals the leading 24 bytes of that record.
        ''' </summary>
        Dim CodeLien As String
        Dim Source As String
        Dim _Date As String
        Dim Titre As String
        Dim Extension As String
        Dim T1 As String
    End Structure

    Public Structure Type_TexteAMM
        ''' <summary>
        ''' Two strings, 8 bytes in a 32-bit process. ProduitTexteAMM_Bcb and
        ''' ProduitTexteAMMPlus_Bcb both take it by reference together with a by-value Flag.
        ''' Type_TexteNotice adds an HTML slot after the same pair.
        ''' </summary>
        Dim Texte As String
        Dim Rtf As String
    End Structure
    Public Structure Type_ProduitIndication
        ''' <summary>
        ''' Flag is the Integer at 0, followed by three strings at 4, 8 and 12, for 16 bytes in a
        ''' 32-bit process. RechercheIndicationProduits_Bcb is declared with an array of it.
        ''' </summary>
        Dim Flag As Integer
        Dim Code As String
        Dim Libelle As String
        Dim LibelleAMM As String
    End Structure
    Public Structure Type_Vaccin
        ''' <summary>
        ''' Three strings, 12 bytes in a 32-bit process. RechercheVaccinParValence_Bcb is declared
        ''' with an array of it, and Valence is carried as text.
        ''' </summary>
        Dim CodeCIP As String
        Dim LibelleCIP As String
        Dim Valence As String
    End Structure

    Public Structure Type_DCI
        ''' <summary>
        ''' Five strings, 20 bytes in a 32-bit process, and ProduitDCI_Bcb takes one by reference.
        ''' CodeClasse is text here, as it is in Type_Equivalent.
        ''' </summary>
        Dim CodeForme As String
        Dim LibelleForme As String
        Dim CodeClasse As String
        Dim LibelleCLasse As String
        Dim Dosage As String
    End Structure

    Public Structure Type_Forme
        ''' <summary>
        ''' Three strings, 12 bytes in a 32-bit process. LibelleForme_Bcb takes a form code as a
        ''' String, the same type as the forme field.
        ''' </summary>
        Dim forme As String
        Dim cip As String
        Dim Libelle As String
    End Structure

    ''' <summary>
    ''' Filled by reference by Economique_Bcb. The two rates are 4-byte Singles at the start, and
    ''' every price field after them is a String.
    ''' </summary>
    Public Structure Type_Economique
        ''' <summary>
        ''' Worked layout in a 32-bit process: Taux_TVA at 0, Taux_SS at 4, then nine strings from
        ''' Laboratoire at 8 to Norme_B2 at 40, for 44 bytes. The TVA rate comes before the SS rate
        ''' here, the reverse of Type_ProduitInfo, where TauxSS is at 44 and TauxTVA at 52.
        ''' </summary>
        Dim Taux_TVA As Single
        Dim Taux_SS As Single
        Dim Laboratoire As String
        Dim Prix_Vente As String
        Dim Prix_AchatHT As String
        Dim Prix_RemboursementSS As String
        Dim Liste As String
        Dim Tips As String
        Dim Libelle_Acte As String
        Dim Norme_B1 As String
        Dim Norme_B2 As String
    End Structure

    Public Structure Type_Equivalent
        ''' <summary>
        ''' In a 32-bit process Flag sits at 0, the Single Taux_SS at 4, and nine strings run from 8
        ''' to 40, for 44 bytes in all. ProduitsEquivalents_Bcb is declared with an array of it.
        ''' </summary>
        Dim Flag As Integer
        Dim Taux_SS As Single
        Dim Code_Classe As String
        Dim Libelle_Classe As String
        Dim CIP As String
        Dim Libelle_Produit As String
        Dim Forme As String
        Dim Presentation As String
        Dim Prix_Vente As String
        Dim Conditionnement As String
        Dim Laboratoire As String
    End Structure

    Public Structure Type_SMRASMR
        ''' <summary>
        ''' Niveau is text here, while Type_ControleGrossesse and Type_ControleSurdosage carry
        ''' Niveau as an Integer. The record is four strings, 16 bytes in a 32-bit process.
        ''' </summary>
        Dim SMROuASMR As String
        Dim Niveau As String
        Dim Qualificatif As String
        Dim Libelle_Pathologie As String
    End Structure

    Public Structure Type_RMO
        ''' <summary>
        ''' Ten strings, 40 bytes in a 32-bit process, with product and class fields in numbered
        ''' pairs. RMO_Bcb is declared with an array of it.
        ''' </summary>
        Dim Code_CIP1 As String
        Dim Code_CIP2 As String
        Dim Libelle_Produit1 As String
        Dim Libelle_Produit2 As String
        Dim Code_Classe1 As String
        Dim Code_Classe2 As String
        Dim Libelle_Classe1 As String
        Dim Libelle_Classe2 As String
        Dim Texte_Abrege As String
        Dim Texte_Rtf As String
    End Structure

    Public Structure Type_ControleGrossesse
        ''' <summary>
        ''' Worked layout in a 32-bit process: five strings at 0–16, then the five Integers
        ''' CodeComposant1 to CodeComposant4 and Niveau at 20–36, then CouleurNiveau, MessageNiveau,
        ''' Trimestre and Commentaire at 40–52, for 56 bytes.
        ''' </summary>
        Dim CodeCIP As String
        Dim LibelleCIP As String
        Dim Date_Renamed As String
        Dim Message As String
        Dim ChapitreRCP As String
        Dim CodeComposant1 As Integer
        Dim CodeComposant2 As Integer
        Dim CodeComposant3 As Integer
        Dim CodeComposant4 As Integer
        Dim Niveau As Integer
        Dim CouleurNiveau As String
        Dim MessageNiveau As String
        Dim Trimestre As String
        Dim Commentaire As String
    End Structure

    Public Structure Type_ControleAllergie
        ''' <summary>
        ''' Flag then four strings, 20 bytes in a 32-bit process. ControleAllergies_Bcb and
        ''' RechercheEEN_Bcb are both declared with arrays of this one record.
        ''' </summary>
        Dim Flag As Integer
        Dim cip As String
        Dim Libelle As String
        Dim Code As String
        Dim Libelle_Code As String
    End Structure

    Public Structure Type_ControleSurdosage
        ''' <summary>
        ''' In a 32-bit process the twelve strings take 0–47 and Niveau sits at 48. Surdosage_Bcb is
        ''' declared with an array of it.
        ''' </summary>
        Dim CodeCIP1 As String
        Dim CodeCIP2 As String
        Dim LibelleCIP1 As String
        Dim LibelleCIP2 As String
        Dim CodePA1Origine As String
        Dim CodePA2Origine As String
        Dim LibellePA1Origine As String
        Dim LibellePA2Origine As String
        Dim CodePA As String
        Dim LibellePA As String
        Dim CodeClasse As String
        Dim LibelleCLasse As String
        Dim Niveau As Integer
    End Structure

    ''' <summary>
    ''' Element type for Surdosage2_Bcb. It extends Type_ControleSurdosage with two code/label class
    ''' pairs placed before Niveau.
    ''' </summary>
    Public Structure Type_ControleSurdosage2
        ''' <summary>
        ''' The first twelve fields match Type_ControleSurdosage in type and order, so in a 32-bit
        ''' process the two records share their first 48 bytes and differ only from offset 48
        ''' onward.
        ''' </summary>
        Dim CodeCIP1 As String
        Dim CodeCIP2 As String
        Dim LibelleCIP1 As String
        Dim LibelleCIP2 As String
        Dim CodePA1Origine As String
        Dim CodePA2Origine As String
        Dim LibellePA1Origine As String
        Dim LibellePA2Origine As String
        Dim CodePA As String
        Dim LibellePA As String
        Dim CodeClasse As String
        Dim LibelleClasse As String
        Dim CodeClasse1 As String
        Dim LibelleClasse1 As String
        Dim CodeClasse2 As String
        Dim LibelleClasse2 As String
        ''' <summary>
        ''' Niveau is a 64-bit Long here but a 32-bit Integer in Type_ControleSurdosage. In a 32-bit
        ''' process this record is 72 bytes (16 pointers, then Niveau at 64), against 52 for the
        ''' other. Surdosage_Bcb is declared with one and Surdosage2_Bcb with the other, and they
        ''' must not be swapped.
        ''' </summary>
        Dim Niveau As Long
    End Structure

    Public Structure Type_Optimisation
        ''' <summary>
        ''' Worked layout in a 32-bit process: Flag 0, Nb_Boite 4, the Single Taux_SS 8, then seven
        ''' strings at 12–36, for 40 bytes. Optimisation_Bcb is declared with an array of it and
        ''' also takes a Nb_Boite of its own as a by-value Integer.
        ''' </summary>
        Dim Flag As Integer
        Dim Nb_Boite As Integer
        Dim Taux_SS As Single
        Dim Code_Classe As String
        Dim Libelle_Classe As String
        Dim cip As String
        Dim Libelle_Produit As String
        Dim Prix_Vente As String
        Dim Conditionnement As String
        Dim Laboratoire As String
    End Structure

    Public Structure Type_ListePosologie
        ''' <summary>
        ''' Flag then two strings, 12 bytes in a 32-bit process. PosoListe_Bcb is declared with an
        ''' array of it.
        ''' </summary>
        Dim Flag As Integer
        Dim Code_Posologie As String
        Dim Posologie As String
    End Structure

    Public Structure Type_ListePosologieDetail
        ''' <summary>
        ''' Worked layout in a 32-bit process: Flag 0, seven strings at 4–28, the Integers
        ''' CodeIndication, CodeNature and CodeProfil at 32–40, the String CodeTerrain at 44 and the
        ''' Integer CodeVoie at 48, for 52 bytes. PosoListe2_Bcb is declared with an array of it.
        ''' </summary>
        Dim Flag As Integer
        Dim Code_Posologie As String
        Dim Posologie As String
        Dim Terrain As String
        Dim Profil As String
        Dim Indication As String
        Dim Nature As String
        Dim Voie As String
        Dim CodeIndication As Integer
        Dim CodeNature As Integer
        Dim CodeProfil As Integer
        ''' <summary>
        ''' CodeTerrain is the only string among the code fields. Making it an Integer would keep
        ''' the 32-bit size but turn that slot from a text pointer into a number, and in a 64-bit
        ''' process it would also move CodeVoie.
        ''' </summary>
        Dim CodeTerrain As String
        Dim CodeVoie As Integer
    End Structure


    Public Structure Type_Allergie
        ''' <summary>
        ''' Four strings, 16 bytes in a 32-bit process. Allergies_Bcb is declared with an array of
        ''' it, alongside two input String arrays.
        ''' </summary>
        Dim Code_CIP As String
        Dim Libelle_CIP As String
        Dim Code_Classe As String
        Dim Libelle_Classe As String
    End Structure

    Public Structure Type_CIProfil
        ''' <summary>
        ''' Ponderation at 0, Produit at 4 and Mot_Cle at 8, for 12 bytes in a 32-bit process.
        ''' ContreIndicationsProfil_Bcb is declared with an array of it.
        ''' </summary>
        Dim Ponderation As Integer
        Dim Produit As String
        Dim Mot_Cle As String
    End Structure

    ''' <summary>
    ''' Element type shared by ContreIndicationsProfil2_Bcb and ContreIndicationsProfil3_Bcb. A
    ''' change here changes what both receive.
    ''' </summary>
    Public Structure Type_CIProfil2
        ''' <summary>
        ''' Two Integers at 0 and 4, then five strings at 8–24, for 28 bytes in a 32-bit process.
        ''' Origine has the same Integer type as the Origine() array these calls take as input.
        ''' </summary>
        Dim Niveau As Integer
        Dim Origine As Integer
        Dim cip As String
        Dim Libelle As String
        Dim Code_Mot As String
        Dim Libelle_Mot As String
        Dim Coded_In As String
    End Structure

    Public Structure Type_IndEffCon
        ''' <summary>
        ''' This is the only record here that holds an array as a field; every other record is made
        ''' of scalars and strings. IndEffCon2_Bcb takes the same arguments but uses
        ''' Type_IndEffCon2, which replaces that array with a Code_Mot_Cle string.
        ''' </summary>
        Dim Ponderation As Integer
        Dim CISP_Array As Type_CISP()
        Dim PA As String
        Dim Mot_Cle As String
    End Structure

    Public Structure Type_IndEffCon2
        Dim Ponderation As Integer
        Dim PA As String
        Dim Code_Mot_Cle As String
        Dim Mot_Cle As String
    End Structure

    Public Structure Type_Laboratoire
        ''' <summary>
        ''' Two strings, 8 bytes in a 32-bit process. Laboratoire is a String, like the Code_Labo
        ''' that LaboratoireProduits_Bcb and LibelleLaboratoire_Bcb take.
        ''' </summary>
        Dim Laboratoire As String
        Dim Libelle As String
    End Structure

    ''' <summary>
    ''' Same three-string shape as Type_Famille and Type_Forme, but each call is declared with its
    ''' own type, so they are kept separate.
    ''' </summary>
    Public Structure Type_Classe
        ''' <summary>
        ''' Three strings, 12 bytes in a 32-bit process. It is the element type of the class
        ''' searches and product lookups, including the ATC variants and ProduitsBiosimilaires_Bcb.
        ''' </summary>
        Dim Classe As String
        Dim cip As String
        Dim Libelle As String
    End Structure

    Public Structure Type_Famille
        ''' <summary>
        ''' Element type of RechercheFamille_Bcb, RechercheFamilleLexico_Bcb, ProduitFamille_Bcb,
        ''' ProduitFamille2_Bcb and RechercheFamille2_Bcb.
        ''' </summary>
        Dim Famille As String
        Dim cip As String
        Dim Libelle As String
    End Structure

    Public Structure Type_MedDC
        ''' <summary>
        ''' RechercheMedDCLexico_Bcb and RechercheMedDCParPas_Bcb are declared with arrays of this
        ''' record, while MedDCToCIP_Bcb uses the shorter Type_Produit.
        ''' </summary>
        Dim Code_CIP_DCI As String
        Dim Libelle As String
        Dim Std_Term As String
        Dim Complement_Forme As String
        Dim Voie_dans_Libelle As String
        ''' <summary>
        ''' Long is 64 bits and is aligned to 8. In a 32-bit process the five leading string
        ''' pointers end at offset 20, so Reserve_Traduction starts at 24 after 4 bytes of padding.
        ''' Libelle_Reserve follows at 32, Hospitalier at 40 and Rembourse at 48, for 56 bytes in
        ''' all.
        ''' </summary>
        Dim Reserve_Traduction As Long
        Dim Libelle_Reserve As String
        Dim Hospitalier As Long
        Dim Rembourse As Long
    End Structure

    ''' <summary>
    ''' Element type of the AMM, CIM10 and CISP lookups and searches. The Integer Utilise precedes
    ''' the two strings.
    ''' </summary>
    Public Structure Type_Mot
        ''' <summary>
        ''' Utilise at 0, Code_Mot at 4 and Libelle_Mot at 8 give 12 bytes in a 32-bit process. In a
        ''' 64-bit process the two pointers move to 8 and 16, for 24 bytes.
        ''' </summary>
        Dim Utilise As Integer
        Dim Code_Mot As String
        Dim Libelle_Mot As String
    End Structure

    ''' <summary>
    ''' Element type of the array filled by Interactions_Bcb. In a 32-bit process it is 32 bytes:
    ''' Gravite takes 4, then seven 4-byte string pointers.
    ''' </summary>
    Public Structure Type_Interaction
        ''' <summary>
        ''' Gravite is a number here, while Type_Interaction2 carries Gravite only as a string, so
        ''' the two records' severities cannot be read the same way.
        ''' </summary>
        Dim Gravite As Integer
        ''' <summary>
        ''' Only Str_Gravite is marshaled as a BSTR. The other String fields use the default
        ''' structure string marshaling, so the library receives two different kinds of string in
        ''' one record. Adding or removing the attribute changes what it gets in that slot.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim Str_Gravite As String
        Dim Produit1 As String
        Dim Produit2 As String
        Dim Interaction As String
        Dim Message As String
        Dim CIP1 As String
        Dim CIP2 As String
    End Structure

    ''' <summary>
    ''' Element type of the array filled by Interactions2_Bcb. Every String is a BSTR. The Integers
    ''' Niveau, lngType and the four Composant fields sit between the strings and fix the offsets of
    ''' every BSTR after them. In a 32-bit process: 17 pointers plus 6 Integers, 4 bytes each, gives
    ''' 92 bytes.
    ''' </summary>
    Public Structure Type_Interaction2
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim CIP1 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim CIP2 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim Nom1 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim Nom2 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim Gravite As String
        ''' <summary>
        ''' Type is a reserved word in Visual Basic, so the field name is bracketed. The layout is
        ''' unaffected.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim [Type] As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim Message As String
        ''' <summary>
        ''' Worked offsets in a 32-bit process: the first seven strings fill 0–27 and Niveau is at
        ''' 28. strTexteRtf through strVoie2 fill 32–63, lngType and the four Composant fields sit
        ''' at 64–80, and CodePatho and LibPatho end the record at 84 and 88.
        ''' </summary>
        Dim Niveau As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strTexteRtf As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strTexte As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strConduiteRtf As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strConduite As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strClasse1 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strClasse2 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strVoie1 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim strVoie2 As String
        ''' <summary>
        ''' lngType is an Integer, so it takes 4 bytes like the Composant fields after it. Widening
        ''' it to Long would make the record 8-byte aligned and shift every later field by 4 in a
        ''' 32-bit process.
        ''' </summary>
        Dim lngType As Integer
        Dim Composant1 As Integer
        Dim Composant2 As Integer
        Dim Composant11 As Integer
        Dim Composant21 As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim CodePatho As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Dim LibPatho As String
    End Structure

    Public Structure Type_ProduitInteraction
        ''' <summary>
        ''' Str_Gravite has no MarshalAs here, so it uses the default structure string marshaling,
        ''' unlike the BSTR Str_Gravite of Type_Interaction. The record is 16 bytes in a 32-bit
        ''' process, and ProduitInteractions_Bcb is declared with an array of it.
        ''' </summary>
        Dim Gravite As Integer
        Dim Str_Gravite As String
        Dim Interaction_Renamed As String
        Dim Message As String
    End Structure

    ''' <summary>
    ''' Quantite is an 8-byte Double. It follows two 32-bit Integers, so it starts at offset 8 with
    ''' no padding. Adding or removing one Integer ahead of it would introduce padding.
    ''' </summary>
    Public Structure Type_PA
        ''' <summary>
        ''' Quantite ends at 16, so Libelle, Commentaire and Unite sit at 16, 20 and 24 in a 32-bit
        ''' process. That ends at 28, and the Double's 8-byte alignment pads the record to 32.
        ''' ProduitPA_Bcb is declared with an array of it.
        ''' </summary>
        Dim Is_Info As Integer
        Dim Code As Integer
        Dim Quantite As Double
        Dim Libelle As String
        Dim Commentaire As String
        Dim Unite As String
    End Structure

    Public Structure Type_Excipient
        ''' <summary>
        ''' Shares its first two fields with Type_PA but has no Double, so Libelle is at 8 instead
        ''' of 16 and the record is 16 bytes in a 32-bit process. ProduitExcipient_Bcb is declared
        ''' with an array of it.
        ''' </summary>
        Dim Is_Info As Integer
        Dim Code As Integer
        Dim Libelle As String
        Dim Commentaire As String
    End Structure

    ''' <summary>
    ''' The four leading fields are 4-byte Singles, not Integers, so the library writes
    ''' floating-point values there. GetIdentifiant_Bcb fills this record by reference.
    ''' </summary>
    Public Structure Type_GetIdentifiant
        ''' <summary>
        ''' Worked layout in a 32-bit process: the four Singles at 0–12, then nine strings from
        ''' Libelle at 16 to forme at 48, for 52 bytes.
        ''' </summary>
        Dim Nb_Presentation As Single
        Dim Nb_UnitePrisePresentation As Single
        Dim UnitePrise As Single
        Dim Nb_TotalUnitePrise As Single
        Dim Libelle As String
        Dim ATC As String
        Dim Conditionnement As String
        Dim Type_Presentation As String
        Dim Type_UnitePrisePresentation As String
        Dim Type_UnitePrise As String
        Dim Dosage As String
        Dim Type_Dosage As String
        Dim forme As String
    End Structure

    Public Structure Type_Identifiant2
        ''' <summary>
        ''' Four strings, 16 bytes in a 32-bit process. IdentifiantProduit2_Bcb takes one by
        ''' reference.
        ''' </summary>
        Dim LibelleAbrege As String
        Dim Dosage As String
        Dim forme As String
        Dim Conditionnement As String
    End Structure

    Public Structure Type_ClasseDCI
        ''' <summary>
        ''' Flag then two strings, 12 bytes in a 32-bit process, with Code as text.
        ''' RechercheClasseDCIParPas_Bcb and RechercheClasseDCILexico_Bcb are declared with arrays
        ''' of it.
        ''' </summary>
        Dim Flag As Integer
        Dim Code As String
        Dim Libelle As String
    End Structure

    Public Structure Type_IPCInfo
        ''' <summary>
        ''' Eleven strings, 44 bytes in a 32-bit process, and IPC_Info_Bcb is declared with an array
        ''' of it. The component codes are text here, unlike the Integer component codes of
        ''' Type_ControleGrossesse and Type_Interaction2.
        ''' </summary>
        Dim cip As String
        Dim LibelleCIP As String
        Dim Voie As String
        Dim CodeIPC As String
        Dim LibelleVoie As String
        Dim CodeComposant1 As String
        Dim LibelleComposant1 As String
        Dim CodeComposant2 As String
        Dim LibelleComposant2 As String
        Dim SourceInt As String
        Dim SourceRCP As String
    End Structure

    Public Structure Type_IPCControle
        ''' <summary>
        ''' Eighteen strings, 72 bytes in a 32-bit process, with each text in a plain and an Rtf
        ''' field. IPCControle_Bcb is declared with an array of it.
        ''' </summary>
        Dim CIP1 As String
        Dim CIP2 As String
        Dim LibelleCIP1 As String
        Dim LibelleCIP2 As String
        Dim CodeComposant1 As String
        Dim CodeComposant2 As String
        Dim LibelleComposant1 As String
        Dim LibelleComposant2 As String
        Dim CodeVoie1 As String
        Dim CodeVoie2 As String
        Dim LibelleVoie1 As String
        Dim LibelleVoie2 As String
        Dim TxtInter As String
        Dim RtfInter As String
        Dim TxtRcp1 As String
        Dim TxtRcp2 As String
        Dim RtfRcp1 As String
        Dim RtfRcp2 As String
    End Structure

    Public Structure Type_UniteItem
        ''' <summary>
        ''' Worked layout in a 32-bit process: CodeUnite1 0, CodeUnite2 4, the Singles Minimum,
        ''' Maximum and Ratio at 8–16, then three strings at 20–28, for 32 bytes. UnitesItem_Bcb is
        ''' declared with an array of it.
        ''' </summary>
        Dim CodeUnite1 As Integer
        Dim CodeUnite2 As Integer
        Dim Minimum As Single
        Dim Maximum As Single
        Dim Ratio As Single
        Dim LibelleUnite1 As String
        Dim LibelleUnite2 As String
        Dim Format_Renamed As String
    End Structure

    Public Structure Type_Examen
        ''' <summary>
        ''' Code is an Integer at 0 followed by five strings, for 24 bytes in a 32-bit process. Its
        ''' type matches the by-value Code of LibelleExamen_Bcb, which takes one record by
        ''' reference; the searches and ItemExamen_Bcb take arrays.
        ''' </summary>
        Dim Code As Integer
        Dim Libelle As String
        Dim LibelleAbr As String
        Dim Cotation As String
        Dim CommentaireMedecin As String
        Dim CommentairePatient As String
    End Structure

    Public Structure Type_TexteNotice
        ''' <summary>
        ''' Three strings, 12 bytes in a 32-bit process: the Texte and Rtf pair of Type_TexteAMM
        ''' plus HTML. ProduitNotice_Bcb takes it by reference along with a Flag.
        ''' </summary>
        Dim Texte As String
        Dim Rtf As String
        Dim HTML As String
    End Structure

    ''' <summary>
    ''' Record passed by reference to Statut_Bcb. The seven Integers come before all the strings,
    ''' and that order fixes the string offsets.
    ''' </summary>
    Public Structure Type_Statut
        ''' <summary>
        ''' Worked layout in a 32-bit process: the seven Integers fill 0–27 and LibelleStatut is at
        ''' 28. The three LibellePresc and three Decret strings follow, then NumeroAMM at 56 and
        ''' DateAMM at 60, for 64 bytes.
        ''' </summary>
        Dim ForfaitSupplementaire As Integer
        Dim AgrementCollectivite As Integer
        Dim MedicamentException As Integer
        Dim CodeStatut As Integer
        Dim CodePrescRestreinte1 As Integer
        Dim CodePrescRestreinte2 As Integer
        Dim CodePrescRestreinte3 As Integer
        Dim LibelleStatut As String
        Dim LibellePresc1 As String
        Dim LibellePresc2 As String
        Dim LibellePresc3 As String
        Dim Decret1 As String
        Dim Decret2 As String
        Dim Decret3 As String
        Dim NumeroAMM As String
        Dim DateAMM As String
    End Structure

    ''' <summary>
    ''' Nine Integers followed by thirteen strings, against seven and nine in Type_Statut. In a
    ''' 32-bit process that is 88 bytes versus 64. Statut2_Bcb is declared with this record and
    ''' Statut_Bcb with the shorter one, and the two must not be swapped.
    ''' </summary>
    Public Structure Type_Statut2
        ''' <summary>
        ''' In a 32-bit process the nine Integers fill 0–35, so LibelleStatut starts at 36 instead
        ''' of 28, NumeroAMM lands at 80 and DateAMM at 84.
        ''' </summary>
        Dim ForfaitSupplementaire As Integer
        Dim AgrementCollectivite As Integer
        Dim MedicamentException As Integer
        Dim CodeStatut As Integer
        Dim CodePrescRestreinte1 As Integer
        Dim CodePrescRestreinte2 As Integer
        Dim CodePrescRestreinte3 As Integer
        Dim CodePrescRestreinte4 As Integer
        Dim CodePrescRestreinte5 As Integer
        Dim LibelleStatut As String
        Dim LibellePresc1 As String
        Dim LibellePresc2 As String
        Dim LibellePresc3 As String
        Dim LibellePresc4 As String
        Dim LibellePresc5 As String
        Dim Decret1 As String
        Dim Decret2 As String
        Dim Decret3 As String
        Dim Decret4 As String
        Dim Decret5 As String
        Dim NumeroAMM As String
        Dim DateAMM As String
    End Structure

    Public Structure Type_DicoPatho
        ''' <summary>
        ''' Origine at 0, Code at 4 and Libelle at 8, for 12 bytes in a 32-bit process. All four
        ''' DicoPatho searches are declared with arrays of it; the two whose names end in 2 also
        ''' take a by-value Qui.
        ''' </summary>
        Dim Origine As Integer
        Dim Code As String
        Dim Libelle As String
    End Structure

    Public Structure Type_Rubrique
        ''' <summary>
        ''' Three strings, 12 bytes in a 32-bit process. ProduitTextePharm_Bcb is declared with an
        ''' array of it for one product code.
        ''' </summary>
        Dim LibelleRubrique As String
        Dim TexteRubrique As String
        Dim TexteRubrique2 As String
    End Structure

    ''' <summary>
    ''' CodeCIP is an Integer here, whereas every other record carries CIP codes as String, so the
    ''' library writes a number into this slot. Making it a String to match the others would change
    ''' the layout.
    ''' </summary>
    Public Structure Type_AccessoireProduit
        Dim CodeCIP As Integer
        Dim LibelleProduit As String
        ''' <summary>
        ''' In a 32-bit process CodeCIP is at 0, LibelleProduit at 4, Codelabo at 8 and Libellelabo
        ''' at 12, for 16 bytes. Codelabo is an Integer, like the laboratory codes of
        ''' Type_ProduitInfo.
        ''' </summary>
        Dim Codelabo As Integer
        Dim Libellelabo As String
    End Structure
#End Region

#Region "Déclaration des fonctions"


    ''' <summary>
    ''' Every Declare below binds lazily: bcb32.dll is loaded and each export is looked up on its
    ''' first call. A missing file or a misspelled entry point therefore surfaces at that call as
    ''' DllNotFoundException or EntryPointNotFoundException, not at startup. Declare statements
    ''' marshal strings as ANSI. A ByRef String with no MarshalAs attribute is handed over as a
    ''' buffer the library writes in place, and the result is copied back when the call returns.
    ''' That buffer has the length of the string passed in, so such an output cannot come back
    ''' longer than what was sent.
    ''' </summary>
    Public Declare Function Connection_Bcb Lib "bcb32.dll" (ByRef FileName As String, ByVal Mode_Programme As Integer, ByVal Type_Retour As Integer) As Integer
    ''' <summary>
    ''' A Sub with no parameters, so it has no return code to check.
    ''' </summary>
    Public Declare Sub DeConnection_Bcb Lib "bcb32.dll" ()
    ''' <summary>
    ''' The cip array is passed in and var receives one Type_Interaction per result.
    ''' Interactions2_Bcb, which takes the patient data as well, uses Type_Interaction2 instead, and
    ''' the two element types are not interchangeable.
    ''' </summary>
    Public Declare Function Interactions_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef var() As Type_Interaction) As Integer
    ''' <summary>
    ''' cip is one string, not the array Interactions_Bcb takes, and Qui goes by value.
    ''' IndEffCon2_Bcb has the identical argument list but uses the flat Type_IndEffCon2.
    ''' </summary>
    Public Declare Function IndEffCon_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_IndEffCon, ByVal Qui As Integer) As Integer
    Public Declare Function Economique_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var As Type_Economique) As Integer
    ''' <summary>
    ''' Qui is a by-value Integer. RechercheClasseATC_Bcb has the same shape, while
    ''' RechercheClasseLexico_Bcb and RechercheClasseATCLexico_Bcb replace Qui with a third ByRef
    ''' String.
    ''' </summary>
    Public Declare Function RechercheClasse_Bcb Lib "bcb32.dll" (ByRef Classe As String, ByRef var() As Type_Classe, ByVal Qui As Integer) As Integer
    Public Declare Function ProduitClasse_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_Classe) As Integer
    ''' <summary>
    ''' Classe is a ByRef String without MarshalAs, so anything the call puts there is limited to
    ''' the length of the string the caller passed in.
    ''' </summary>
    Public Declare Function RechercheClasseLexico_Bcb Lib "bcb32.dll" (ByRef recherche As String, ByRef var() As Type_Classe, ByRef Classe As String) As Integer
    ''' <summary>
    ''' Retour is passed as an ANSI BSTR by reference, so the library can hand back a string of its
    ''' own length instead of filling a caller-sized buffer. Every parameter marked AnsiBStr below
    ''' follows the same pattern.
    ''' </summary>
    Public Declare Function LibelleProduit_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LibelleClasse_Bcb Lib "bcb32.dll" (ByRef Code_Classe As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LibelleUnitePrise_Bcb Lib "bcb32.dll" (ByVal Code_Unite As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' Maximum is a 32-bit Integer by value in third place; Optimisation_Bcb also takes a Maximum,
    ''' as its last argument.
    ''' </summary>
    Public Declare Function ProduitsEquivalents_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_Equivalent, ByVal Maximum As Integer) As Integer
    ''' <summary>
    ''' Two String arrays go in, an array of Type_CIProfil comes out, and Age is passed by value.
    ''' RMO_Bcb uses the same argument order with Type_RMO. RMOHtml_Bcb keeps the two arrays and Age
    ''' and replaces the result array with two file strings.
    ''' </summary>
    Public Declare Function ContreIndicationsProfil_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef Maladie() As String, ByRef var() As Type_CIProfil, ByVal Age As Integer) As Integer
    Public Declare Function IdentifiantProduit_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var As Type_Identifiant) As Integer
    ''' <summary>
    ''' The three outputs come back as ANSI BSTRs, so the call sets their lengths, while CodeCIP is
    ''' written in place.
    ''' </summary>
    Public Declare Function TraductionDC_Bcb Lib "bcb32.dll" (ByRef CodeCIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeMedDC As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef LibMedDC As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Traduction As String) As Integer
    ''' <summary>
    ''' GetIdentifiant_Bcb and IdentifiantProduit_Bcb both take a CIP string but use different
    ''' records: Type_GetIdentifiant is 52 bytes in a 32-bit process, Type_Identifiant 16.
    ''' </summary>
    Public Declare Function GetIdentifiant_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef Identifiant As Type_GetIdentifiant) As Integer
    ''' <summary>
    ''' These three calls take no input and have only an array of code-label pairs.
    ''' LibelleMoment_Bcb, LibelleSpecification_Bcb and LibelleDurees_Bcb each take a by-value
    ''' Integer Code, the same type as Type_Tableau.Code.
    ''' </summary>
    Public Declare Function PosoMoments_Bcb Lib "bcb32.dll" (ByRef var() As Type_Tableau) As Integer
    Public Declare Function PosoSpecificationsPrise_Bcb Lib "bcb32.dll" (ByRef var() As Type_Tableau) As Integer
    Public Declare Function PosoDurees_Bcb Lib "bcb32.dll" (ByRef var() As Type_Tableau) As Integer
    ''' <summary>
    ''' The family searches follow the class pattern: RechercheFamille_Bcb takes a by-value Qui, and
    ''' the Lexico form takes a third ByRef String instead.
    ''' </summary>
    Public Declare Function RechercheFamille_Bcb Lib "bcb32.dll" (ByRef Famille As String, ByRef var() As Type_Famille, ByVal Qui As Integer) As Integer
    Public Declare Function RechercheFamilleLexico_Bcb Lib "bcb32.dll" (ByRef recherche As String, ByRef var() As Type_Famille, ByRef Famille As String) As Integer
    Public Declare Function LibelleFamille_Bcb Lib "bcb32.dll" (ByRef Code_Famille As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function ProduitFamille_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_Famille) As Integer
    ''' <summary>
    ''' The form searches follow the same three shapes as class and family: a search with Qui, a
    ''' Lexico search with a third ByRef String, and RechercheFormeParPas_Bcb with posit and nombre.
    ''' </summary>
    Public Declare Function RechercheForme_Bcb Lib "bcb32.dll" (ByRef forme As String, ByRef var() As Type_Forme, ByVal Qui As Integer) As Integer
    Public Declare Function RechercheFormeLexico_Bcb Lib "bcb32.dll" (ByRef recherche As String, ByRef var() As Type_Forme, ByRef Famille As String) As Integer
    Public Declare Function LibelleForme_Bcb Lib "bcb32.dll" (ByRef Code_Forme As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' posit is a ByRef String the call can update in place, and nombre is a by-value Integer. The
    ''' other ParPas searches end with the same two arguments.
    ''' </summary>
    Public Declare Function RechercheLaboratoireParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Laboratoire, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function LibelleLaboratoire_Bcb Lib "bcb32.dll" (ByRef Code_Labo As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LaboratoireProduits_Bcb Lib "bcb32.dll" (ByRef Code_Labo As String, ByRef var() As Type_Produit) As Integer
    ''' <summary>
    ''' Nb_Boite and Code_UP are 32-bit Integers and Nombre_UP is a 4-byte Single, all by value,
    ''' ahead of the result array and Maximum. Boitage_Bcb likewise takes a Single count next to an
    ''' Integer unit code.
    ''' </summary>
    Public Declare Function Optimisation_Bcb Lib "bcb32.dll" (ByRef cip As String, ByVal Nb_Boite As Integer, ByVal Code_UP As Integer, ByVal Nombre_UP As Single, ByRef var() As Type_Optimisation, ByVal Maximum As Integer) As Integer
    Public Declare Function RMO_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef Maladie() As String, ByRef var() As Type_RMO, ByVal Age As Integer) As Integer
    ''' <summary>
    ''' The Type_Version record is passed by reference, so both of its string slots are open to the
    ''' library.
    ''' </summary>
    Public Declare Function Version_Bcb Lib "bcb32.dll" (ByRef var As Type_Version) As Integer
    ''' <summary>
    ''' A Sub, so var is the only output. It is a ByRef String written in place, so the caller must
    ''' pass a string long enough for the text it expects.
    ''' </summary>
    Public Declare Sub GetLastError_Bcb Lib "bcb32.dll" (ByRef var As String)
    ''' <summary>
    ''' Code is a 32-bit Integer by value and Retour an ANSI BSTR. LibelleMoment_Bcb and
    ''' LibelleSpecification_Bcb below have the same two-argument shape.
    ''' </summary>
    Public Declare Function LibelleDurees_Bcb Lib "bcb32.dll" (ByVal Code As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LibelleMoment_Bcb Lib "bcb32.dll" (ByVal Code As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LibelleSpecification_Bcb Lib "bcb32.dll" (ByVal Code As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' With no Alias, the export must be named exactly AccessoireLaboratoires_BcbLib. It is a
    ''' different entry point from AccessoireLaboratoires_Bcb further down, and renaming either
    ''' declaration changes which export is looked up.
    ''' </summary>
    Public Declare Function AccessoireLaboratoires_BcbLib Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Tableau) As Integer
    ''' <summary>
    ''' The CIP code is the only argument and the answer is the Integer result.
    ''' ProduitGenerique_Bcb, ProduitDopant_Bcb, ProduitReferent_Bcb, ProduitHospitalier_Bcb and the
    ''' Is checks share this shape.
    ''' </summary>
    Public Declare Function PosoExiste_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' MotCle is a single ByRef String, and the CISP pairs use an array of Type_CISP.
    ''' </summary>
    Public Declare Function IndCISP_Bcb Lib "bcb32.dll" (ByRef MotCle As String, ByRef var() As Type_CISP) As Integer
    ''' <summary>
    ''' Two String arrays go in, cip and Classe, alongside one array of Type_Allergie.
    ''' </summary>
    Public Declare Function Allergies_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef Classe() As String, ByRef var() As Type_Allergie) As Integer
    ''' <summary>
    ''' There is no input. The unit codes arrive as Type_Tableau codes, the Integer type used by
    ''' Type_Posologie.Code_Unite_De_Prise and LibelleUnitePrise_Bcb.
    ''' </summary>
    Public Declare Function PosoUnitesPrise_Bcb Lib "bcb32.dll" (ByRef var() As Type_Tableau) As Integer
    Public Declare Function IndEffCon2_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_IndEffCon2, ByVal Qui As Integer) As Integer
    Public Declare Function ProduitSupprime_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' SetString_Bcb and GetString_Bcb each take one ByRef String written in place, and
    ''' GetLenString_Bcb takes nothing and returns a 32-bit Integer. A GetString_Bcb result cannot
    ''' be longer than the string passed in.
    ''' </summary>
    Public Declare Function SetString_Bcb Lib "bcb32.dll" (ByRef var As String) As Integer
    Public Declare Function GetString_Bcb Lib "bcb32.dll" (ByRef var As String) As Integer
    Public Declare Function GetLenString_Bcb Lib "bcb32.dll" () As Integer
    Public Declare Function GetLibelleDC_Bcb Lib "bcb32.dll" (ByRef cip As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' Code_UP is an Integer and Nb_UP a Single, both by value, and the answer comes back as an
    ''' ANSI BSTR.
    ''' </summary>
    Public Declare Function Boitage_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByVal Code_UP As Integer, ByVal Nb_UP As Single, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' Code1 and Code2 are ByRef Integers, so the call receives the addresses of two caller
    ''' variables and can write a 32-bit value into each.
    ''' </summary>
    Public Declare Function UnitesPrisesProduit_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef Code1 As Integer, ByRef Code2 As Integer) As Integer
    ''' <summary>
    ''' CreationMedecin_Bcb, SuppressionMedecin_Bcb and ConnectionMedecin_Bcb each take one ByRef
    ''' String, while DeConnectionMedecin_Bcb takes nothing and returns nothing.
    ''' </summary>
    Public Declare Function CreationMedecin_Bcb Lib "bcb32.dll" (ByRef FileSrc As String) As Integer
    Public Declare Function SuppressionMedecin_Bcb Lib "bcb32.dll" (ByRef FileSrc As String) As Integer
    Public Declare Function ConnectionMedecin_Bcb Lib "bcb32.dll" (ByRef FileName As String) As Integer
    Public Declare Sub DeConnectionMedecin_Bcb Lib "bcb32.dll" ()
    ''' <summary>
    ''' Only Code is an ANSI BSTR. Libelle and Code_CISP are plain ByRef strings written in place,
    ''' so their length is bounded by what the caller passes.
    ''' </summary>
    Public Declare Function PathologiesMedecin_Bcb Lib "bcb32.dll" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Code As String, ByRef Libelle As String, ByRef Code_CISP As String, ByVal Action As Integer) As Integer
    ''' <summary>
    ''' cip and Commentaire are both written in place, and Action goes by value.
    ''' PathologiesMedecin_Bcb and PosologiesMedecin_Bcb also end with a by-value Action Integer.
    ''' </summary>
    Public Declare Function ProduitsMedecin_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef Commentaire As String, ByVal Action As Integer) As Integer
    Public Declare Function CommentaireMedecin_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' The whole Type_Posologie record is passed by reference with Action by value. The library
    ''' sees the same 100-byte layout, in a 32-bit process, that PosoLoad_Bcb and CheckPosologie_Bcb
    ''' receive.
    ''' </summary>
    Public Declare Function PosologiesMedecin_Bcb Lib "bcb32.dll" (ByRef var As Type_Posologie, ByVal Action As Integer) As Integer
    ''' <summary>
    ''' specialite is a by-value Integer between the result array and posit.
    ''' RechercheProduitParPas2_Bcb has exactly the same argument list and element type.
    ''' </summary>
    Public Declare Function RechercheProduitParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Produit, ByVal specialite As Integer, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RecherchePathologie_Bcb Lib "bcb32.dll" (ByRef Pathologie As String, ByRef var() As Type_Pathologie) As Integer
    Public Declare Function RecherchePathologieLexico_Bcb Lib "bcb32.dll" (ByRef recherche As String, ByRef var() As Type_Pathologie, ByRef Pathologie As String) As Integer
    ''' <summary>
    ''' Pathologie here is a single Type_Pathologie by reference, whereas in
    ''' RecherchePathologieLexico_Bcb a parameter of the same name is a ByRef String.
    ''' </summary>
    Public Declare Function LibellePathologie_Bcb Lib "bcb32.dll" (ByRef Code_Pathologie As String, ByRef Pathologie As Type_Pathologie) As Integer
    ''' <summary>
    ''' PosoListe2_Bcb returns the wider Type_ListePosologieDetail and takes extra pathology and
    ''' criteria arguments. This call uses Type_ListePosologie.
    ''' </summary>
    Public Declare Function PosoListe_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_ListePosologie, ByRef Terrain As String, ByVal Age As Integer, ByVal poids As Integer, ByVal taille As Integer, ByRef Sexe As String) As Integer
    ''' <summary>
    ''' Code_Posologie is the input string and var is the record the call can fill. That record has
    ''' the type PosoDec_Bcb, PosoDec2_Bcb and CheckPosologie_Bcb take as their first argument.
    ''' </summary>
    Public Declare Function PosoLoad_Bcb Lib "bcb32.dll" (ByRef Code_Posologie As String, ByRef var As Type_Posologie) As Integer
    ''' <summary>
    ''' poids and taille are by-value 32-bit Integers between the two records. PosoDec2_Bcb has the
    ''' same argument list, so switching between the two calls needs no other change.
    ''' </summary>
    Public Declare Function PosoDec_Bcb Lib "bcb32.dll" (ByRef var As Type_Posologie, ByVal poids As Integer, ByVal taille As Integer, ByRef Retour As Type_PosoDec) As Integer
    Public Declare Function PosoDec2_Bcb Lib "bcb32.dll" (ByRef var As Type_Posologie, ByVal poids As Integer, ByVal taille As Integer, ByRef Retour As Type_PosoDec) As Integer
    ''' <summary>
    ''' LibelleAMM_Bcb, LibelleCIM10_Bcb and LibelleCISP2_Bcb each take one Type_Mot by reference
    ''' together with a code string. The AMM, CIM10 and CISP searches use arrays of the same record.
    ''' </summary>
    Public Declare Function LibelleAMM_Bcb Lib "bcb32.dll" (ByRef Code As String, ByRef var As Type_Mot) As Integer
    Public Declare Function RechercheAMMParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Mot, ByRef posit As String, ByVal nombre As Integer) As Integer
    ''' <summary>
    ''' The Lexico form takes two search strings and a by-value Flag before the result array. The
    ''' allergy, CIM10, CISP, excipient, PA, DicoPatho, Examen, Item and EEN Lexico searches use the
    ''' same order.
    ''' </summary>
    Public Declare Function RechercheAMMLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Mot) As Integer
    ''' <summary>
    ''' Flag comes after the result array here, unlike the Lexico searches, where it comes before
    ''' it.
    ''' </summary>
    Public Declare Function ProduitAMM_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var() As Type_Mot, ByVal Flag As Integer) As Integer
    Public Declare Function ProduitTexteAMM_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var As Type_TexteAMM, ByVal Flag As Integer) As Integer
    ''' <summary>
    ''' The CIM10 codes use a plain String array with no record type, and Qui is a by-value Integer.
    ''' CISPCIM10_Bcb uses a String array the same way.
    ''' </summary>
    Public Declare Function AMMCIM10_Bcb Lib "bcb32.dll" (ByRef Code_AMM As String, ByRef var() As String, ByVal Qui As Integer) As Integer
    Public Declare Function RechercheAllergieAMMParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Mot, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheAllergieAMMLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Mot) As Integer
    ''' <summary>
    ''' The excipient codes are an Integer array, while the AMM and CIP codes are String arrays.
    ''' ControleAllergiesHtml_Bcb takes the same inputs plus a second Integer array before Code_CIP,
    ''' and has two file strings in place of var.
    ''' </summary>
    Public Declare Function ControleAllergies_Bcb Lib "bcb32.dll" (ByRef Code_AMM() As String, ByRef Code_Excipient() As Integer, ByRef Code_CIP() As String, ByRef var() As Type_ControleAllergie) As Integer
    Public Declare Function LibelleCIM10_Bcb Lib "bcb32.dll" (ByRef Code As String, ByRef var As Type_Mot) As Integer
    Public Declare Function RechercheCIM10ParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Mot, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheCIM10Lexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Mot) As Integer
    Public Declare Function LibelleCISP2_Bcb Lib "bcb32.dll" (ByRef Code As String, ByRef var As Type_Mot) As Integer
    Public Declare Function RechercheCISPParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Mot, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheCISPLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Mot) As Integer
    Public Declare Function RechercheCISP2_Bcb Lib "bcb32.dll" (ByRef CISP As String, ByRef var() As Type_Mot) As Integer
    Public Declare Function CISPCIM10_Bcb Lib "bcb32.dll" (ByRef Code_CISP As String, ByRef var() As String) As Integer
    ''' <summary>
    ''' The inputs are two String arrays and two Integer arrays, then the result array, four
    ''' by-value Integers, and Sexe as a ByRef String. ContreIndicationsProfilHtml_Bcb and
    ''' ContreIndicationsProfil2Html_Bcb take the same inputs without var, and the second adds a
    ''' TypeAlerte string.
    ''' </summary>
    Public Declare Function ContreIndicationsProfil2_Bcb Lib "bcb32.dll" (ByRef Code() As String, ByRef Qualifiant() As Integer, ByRef Origine() As Integer, ByRef Code_CIP() As String, ByRef var() As Type_CIProfil2, ByVal Age As Integer, ByVal poids As Integer, ByVal Grossesse As Integer, ByVal Allaitement As Integer, ByRef Sexe As String) As Integer
    ''' <summary>
    ''' Code is a by-value Integer and var a single Type_Tableau by reference. LibellePA_Bcb and
    ''' LibelleItem_Bcb have the same shape.
    ''' </summary>
    Public Declare Function LibelleExcipient_Bcb Lib "bcb32.dll" (ByVal Code As Integer, ByRef var As Type_Tableau) As Integer
    Public Declare Function RechercheExcipientParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Tableau, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheExcipientLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Tableau) As Integer
    Public Declare Function ProduitExcipient_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var() As Type_Excipient) As Integer
    Public Declare Function LibellePA_Bcb Lib "bcb32.dll" (ByVal Code As Integer, ByRef var As Type_Tableau) As Integer
    Public Declare Function RecherchePAParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Tableau, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RecherchePALexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Tableau) As Integer
    ''' <summary>
    ''' Beside the array of Type_PA, Exprime and Commentaire come back as ANSI BSTRs, so their
    ''' length is not bounded by what the caller passes.
    ''' </summary>
    Public Declare Function ProduitPA_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var() As Type_PA, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Exprime As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Commentaire As String) As Integer
    Public Declare Function RechercheProduitParPas2_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Produit, ByVal specialite As Integer, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheCIM10_Bcb Lib "bcb32.dll" (ByRef CIM10 As String, ByRef var() As Type_Mot) As Integer
    ''' <summary>
    ''' The PA and excipient codes go in as by-value Integers, matching the Integer Code of Type_PA,
    ''' Type_Excipient and Type_Tableau.
    ''' </summary>
    Public Declare Function PAProduits_Bcb Lib "bcb32.dll" (ByVal Code_PA As Integer, ByRef var() As Type_Produit) As Integer
    Public Declare Function ExcipientProduits_Bcb Lib "bcb32.dll" (ByVal Code_Excipient As Integer, ByRef var() As Type_Produit) As Integer
    ''' <summary>
    ''' CheminAbonnement_Bcb and RepairBaseMedecin_Bcb each take a single ByRef String written in
    ''' place.
    ''' </summary>
    Public Declare Function CheminAbonnement_Bcb Lib "bcb32.dll" (ByRef Chemin As String) As Integer
    Public Declare Function RepairBaseMedecin_Bcb Lib "bcb32.dll" (ByRef Fichiers As String) As Integer
    ''' <summary>
    ''' The only argument is an ANSI BSTR output; nothing goes in.
    ''' </summary>
    Public Declare Function NumeroAbonnement_Bcb Lib "bcb32.dll" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function ProduitInteractions_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_ProduitInteraction) As Integer
    ''' <summary>
    ''' var here is a single ANSI BSTR string, not an array.
    ''' </summary>
    Public Declare Function EquivalentPathologie_Bcb Lib "bcb32.dll" (ByRef Code As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef var As String) As Integer
    Public Declare Function ProduitGenerique_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' The PA code goes by value as an Integer, while AMMComposant_Bcb takes its code as a ByRef
    ''' String.
    ''' </summary>
    Public Declare Function PAComposant_Bcb Lib "bcb32.dll" (ByVal Code As Integer) As Integer
    Public Declare Function AMMComposant_Bcb Lib "bcb32.dll" (ByRef Code As String) As Integer
    ''' <summary>
    ''' The result is an array of bare Integers rather than records.
    ''' </summary>
    Public Declare Function ClasseTherapeutiqueComposant_Bcb Lib "bcb32.dll" (ByRef Code As String, ByRef var() As Integer) As Integer
    ''' <summary>
    ''' posit and nombre close the ParPas form. RechercheDicoPathoParPas2_Bcb and
    ''' RechercheDicoPathoLexico2_Bcb take the same arguments as their base forms plus a trailing
    ''' by-value Qui.
    ''' </summary>
    Public Declare Function RechercheDicoPathoParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_DicoPatho, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheDicoPathoLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_DicoPatho) As Integer
    Public Declare Function ProduitDopant_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    Public Declare Function ProduitReferent_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' Both chapter calls take a CIM10 code string and return Code_Chapitre and Libelle as ANSI
    ''' BSTRs.
    ''' </summary>
    Public Declare Function RechercheChapitreCIM10_Bcb Lib "bcb32.dll" (ByRef Code As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Code_Chapitre As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Libelle As String) As Integer
    Public Declare Function RechercheSousChapitreCIM10_Bcb Lib "bcb32.dll" (ByRef Code As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Code_Chapitre As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Libelle As String) As Integer
    ''' <summary>
    ''' The only argument is an ANSI BSTR output.
    ''' </summary>
    Public Declare Function Monnaie_Bcb Lib "bcb32.dll" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Monnaie As String) As Integer
    ''' <summary>
    ''' lngType is a 32-bit Integer by value, the same width as the lngType field of
    ''' Type_Interaction2.
    ''' </summary>
    Public Declare Function RechercheIndicationProduits_Bcb Lib "bcb32.dll" (ByRef Code_AMM As String, ByVal lngType As Integer, ByRef var() As Type_ProduitIndication) As Integer
    ''' <summary>
    ''' Same arguments as ProduitTexteAMM_Bcb, with the same Type_TexteAMM record.
    ''' </summary>
    Public Declare Function ProduitTexteAMMPlus_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var As Type_TexteAMM, ByVal Flag As Integer) As Integer
    Public Declare Function ProduitDCI_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var As Type_DCI) As Integer
    ''' <summary>
    ''' The exam searches follow the ParPas and Lexico shapes, with Type_Examen as the element.
    ''' </summary>
    Public Declare Function RechercheExamenParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Examen, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheExamenLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Examen) As Integer
    Public Declare Function LibelleExamen_Bcb Lib "bcb32.dll" (ByVal Code As Integer, ByRef var As Type_Examen) As Integer
    ''' <summary>
    ''' The item searches follow the ParPas and Lexico shapes with Type_Tableau, and LibelleItem_Bcb
    ''' fills a single one from a by-value Integer.
    ''' </summary>
    Public Declare Function RechercheItemParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Tableau, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheItemLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Tableau) As Integer
    Public Declare Function LibelleItem_Bcb Lib "bcb32.dll" (ByVal Code As Integer, ByRef var As Type_Tableau) As Integer
    ''' <summary>
    ''' ExamenItem_Bcb uses Type_Tableau elements and ItemExamen_Bcb uses Type_Examen, each with a
    ''' by-value Integer code.
    ''' </summary>
    Public Declare Function ExamenItem_Bcb Lib "bcb32.dll" (ByVal Code As Integer, ByRef var() As Type_Tableau) As Integer
    Public Declare Function ItemExamen_Bcb Lib "bcb32.dll" (ByVal Code As Integer, ByRef var() As Type_Examen) As Integer
    Public Declare Function UnitesItem_Bcb Lib "bcb32.dll" (ByVal Code As Integer, ByRef var() As Type_UniteItem) As Integer
    ''' <summary>
    ''' The ParPas form adds posit and nombre, while RechercheClasseDCILexico_Bcb takes only the
    ''' search string and the array.
    ''' </summary>
    Public Declare Function RechercheClasseDCIParPas_Bcb Lib "bcb32.dll" (ByRef recherche As String, ByRef var() As Type_ClasseDCI, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheClasseDCILexico_Bcb Lib "bcb32.dll" (ByRef recherche As String, ByRef var() As Type_ClasseDCI) As Integer
    ''' <summary>
    ''' The synonym code is a by-value Integer, and the results use Type_Tableau pairs.
    ''' </summary>
    Public Declare Function SynonymeComposant_Bcb Lib "bcb32.dll" (ByVal Code_Synonyme As Integer, ByRef var() As Type_Tableau) As Integer
    ''' <summary>
    ''' The single argument is a 32-bit Integer by value. NiveauInter_Bcb, NiveauCI_Bcb and
    ''' ActiveCIP13_Bcb have the same shape.
    ''' </summary>
    Public Declare Function ActiveHospitaliers_Bcb Lib "bcb32.dll" (ByVal Val_Renamed As Integer) As Integer
    Public Declare Function ProduitHospitalier_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' These calls fill no record. They take their inputs plus FileName and FileCss, two ByRef
    ''' strings written in place; NoticeHtml_Bcb takes only FileName.
    ''' </summary>
    Public Declare Function ProduitSmrAsmrHtml_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef FileName As String, ByRef FileCSS As String) As Integer
    Public Declare Function MonographieHtml_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef FileName As String, ByRef FileCss As String) As Integer
    Public Declare Function InteractionsHtml_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef FileName As String, ByRef FileCss As String) As Integer
    Public Declare Function RMOHtml_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef Maladie() As String, ByVal Age As Integer, ByRef FileName As String, ByRef FileCss As String) As Integer
    Public Declare Function ContreIndicationsProfilHtml_Bcb Lib "bcb32.dll" (ByRef Code() As String, ByRef Qualifiant() As Integer, ByRef Origine() As Integer, ByRef Code_CIP() As String, ByVal Age As Integer, ByVal poids As Integer, ByVal Grossesse As Integer, ByVal Allaitement As Integer, ByRef Sexe As String, ByRef FileName As String, ByRef FileCss As String) As Integer
    Public Declare Function ControleAllergiesHtml_Bcb Lib "bcb32.dll" (ByRef Code_AMM() As String, ByRef Code_Excipient() As Integer, ByRef Code_ExcipientEEN() As Integer, ByRef Code_CIP() As String, ByRef FileName As String, ByRef FileCss As String) As Integer
    Public Declare Function NoticeHtml_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef FileName As String) As Integer
    ''' <summary>
    ''' Flag goes by value after the record, and Type_TexteNotice has three string slots.
    ''' </summary>
    Public Declare Function ProduitNotice_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var As Type_TexteNotice, ByVal Flag As Integer) As Integer
    Public Declare Function DCIIndicationAmbigue_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' Sec1 and Sec2 are ByRef Singles, so the call can write a 4-byte float into each caller
    ''' variable.
    ''' </summary>
    Public Declare Function ProduitSecable_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef Sec1 As Single, ByRef Sec2 As Single) As Integer
    ''' <summary>
    ''' Uses Type_ControleAllergie, the same element type as ControleAllergies_Bcb, and takes the
    ''' excipient codes as Integers.
    ''' </summary>
    Public Declare Function RechercheEEN_Bcb Lib "bcb32.dll" (ByRef Code_Excipient() As Integer, ByRef Code_CIP() As String, ByRef var() As Type_ControleAllergie) As Integer
    ''' <summary>
    ''' Age, poids, Grossesse and Allaitement are passed by value as 32-bit Integers. PtrSexe is a
    ''' ByRef String written in place.
    ''' </summary>
    Public Declare Function Interactions2_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef Patho() As String, ByRef Qualifiant() As Integer, ByRef var() As Type_Interaction2, ByVal Age As Integer, ByVal poids As Integer, ByVal Grossesse As Integer, ByVal Allaitement As Integer, ByRef PtrSexe As String) As Integer
    Public Declare Function RechercheEENParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Tableau, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheEENLexico_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_Tableau) As Integer
    ''' <summary>
    ''' IsMaj_Bcb and ExecuteMaj_Bcb take the same single ByRef String.
    ''' </summary>
    Public Declare Function IsMaj_Bcb Lib "bcb32.dll" (ByRef Chemin As String) As Integer
    Public Declare Function ExecuteMaj_Bcb Lib "bcb32.dll" (ByRef Chemin As String) As Integer
    ''' <summary>
    ''' GenCode_Bcb and UCD_Bcb take a CIP string and return one ANSI BSTR. UCD_CIP_Bcb and the CIP
    ''' and UCD conversions below share this shape.
    ''' </summary>
    Public Declare Function GenCode_Bcb Lib "bcb32.dll" (ByRef cip As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function UCD_Bcb Lib "bcb32.dll" (ByRef cip As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function Statut_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var As Type_Statut) As Integer
    Public Declare Function CodeRubrique_Bcb Lib "bcb32.dll" (ByRef cip As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' Both the code and the name come back as ANSI BSTRs, so the laboratory code arrives as text
    ''' here, unlike the Integer codes of Type_ProduitInfo.
    ''' </summary>
    Public Declare Function Laboratoire_Bcb Lib "bcb32.dll" (ByRef cip As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeLabo As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef NomLabo As String) As Integer
    Public Declare Function AspectProduits_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Produit) As Integer
    ''' <summary>
    ''' Uses an array of Type_Rubrique for the product code given.
    ''' </summary>
    Public Declare Function ProduitTextePharm_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_Rubrique) As Integer
    ''' <summary>
    ''' Each Type_Condition element is 16 bytes in a 32-bit process. var is a single Integer by
    ''' reference, the same 32-bit width as the Handle of GetRecherche_Bcb, FreeRecherche_Bcb and
    ''' CopyRecherche_Bcb, and Sexe is written in place.
    ''' </summary>
    Public Declare Function Recherche_Bcb Lib "bcb32.dll" (ByRef Condition() As Type_Condition, ByRef var As Integer, ByVal Age As Integer, ByVal poids As Integer, ByRef Sexe As String, ByVal Grossesse As Integer, ByVal Allaitement As Integer) As Integer
    ''' <summary>
    ''' Index is passed by value. CodeCIP and Libelle come back as ANSI BSTRs, and Handle is a
    ''' 32-bit Integer passed by reference.
    ''' </summary>
    Public Declare Function GetRecherche_Bcb Lib "bcb32.dll" (ByVal Index As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeCIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Libelle As String, ByRef Handle As Integer) As Integer
    ''' <summary>
    ''' Handle is passed by reference as a 32-bit Integer, the same type GetRecherche_Bcb and
    ''' CopyRecherche_Bcb use for it.
    ''' </summary>
    Public Declare Function FreeRecherche_Bcb Lib "bcb32.dll" (ByRef Handle As Integer) As Integer
    ''' <summary>
    ''' Both handles are 32-bit Integers by reference, so the call receives the addresses of two
    ''' caller variables.
    ''' </summary>
    Public Declare Function CopyRecherche_Bcb Lib "bcb32.dll" (ByRef Handle1 As Integer, ByRef Handle2 As Integer) As Integer
    Public Declare Function RechercheClasseParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Classe, ByRef posit As String, ByVal nombre As Integer) As Integer
    Public Declare Function RechercheFormeParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Forme, ByRef posit As String, ByVal nombre As Integer) As Integer
    ''' <summary>
    ''' Same arguments as RechercheDicoPathoParPas_Bcb, plus Qui by value at the end.
    ''' </summary>
    Public Declare Function RechercheDicoPathoParPas2_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_DicoPatho, ByRef posit As String, ByVal nombre As Integer, ByVal Qui As Integer) As Integer
    Public Declare Function RechercheDicoPathoLexico2_Bcb Lib "bcb32.dll" (ByRef Recherche1 As String, ByRef recherche2 As String, ByVal Flag As Integer, ByRef var() As Type_DicoPatho, ByVal Qui As Integer) As Integer
    ''' <summary>
    ''' NomCom, Dosage and forme all come back as ANSI BSTRs, while Code_CIP is written in place.
    ''' </summary>
    Public Declare Function LibelleProduitDetail_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef NomCom As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Dosage As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef forme As String) As Integer
    Public Declare Function IsMediel_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' Qui is a by-value Integer. IPC_InfoHtml_Bcb and IPCControleHtml_Bcb take file strings in
    ''' place of result arrays.
    ''' </summary>
    Public Declare Function IPC_Info_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef var() As Type_IPCInfo, ByVal Qui As Integer) As Integer
    Public Declare Function IPC_InfoHtml_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef FileName As String, ByRef FileCss As String) As Integer
    Public Declare Function IPCControle_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef IPC() As Type_IPCControle) As Integer
    Public Declare Function IPCControleHtml_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef FileName As String, ByRef FileCss As String) As Integer
    ''' <summary>
    ''' There is no input. The Voie entries use Type_CodeLibelle, so their codes are text.
    ''' </summary>
    Public Declare Function ListeVoie_Bcb Lib "bcb32.dll" (ByRef Tableau_Voie() As Type_CodeLibelle) As Integer
    ''' <summary>
    ''' CheminBcb is written in place and Retour is an ANSI BSTR.
    ''' </summary>
    Public Declare Function Info_Bcb Lib "bcb32.dll" (ByRef CheminBcb As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' The Alias fixes the export name as "Lexico_Bcb". Export lookup is case-sensitive, so without
    ''' it the spelling of the declared name "Lexico_bcb" would be searched instead. Here posit is
    ''' an Integer passed by value, unlike the ByRef String posit of the ParPas searches, so this
    ''' call cannot update it for the caller.
    ''' </summary>
    Public Declare Function Lexico_bcb Lib "bcb32.dll" Alias "Lexico_Bcb" (ByRef Tableau() As Type_Tableau, ByRef Inclus As String, ByRef Exclus As String, ByVal specialite As Integer, ByVal posit As Integer, ByVal NbElements As Integer) As Integer
    ''' <summary>
    ''' NumeroAdeli and contrecode are ByRef strings written in place, after the same three
    ''' arguments as Connection_Bcb.
    ''' </summary>
    Public Declare Function Connection2_Bcb Lib "bcb32.dll" (ByRef FileName As String, ByVal Mode_Programme As Integer, ByVal Type_Retour As Integer, ByRef NumeroAdeli As String, ByRef contrecode As String) As Integer
    Public Declare Function ProduitMediel_Bcb Lib "bcb32.dll" (ByRef Tableau() As Type_Produit) As Integer
    ''' <summary>
    ''' Extends PosoListe_Bcb with CodePatho, a by-value TypePatho and an array of Type_CodeValeur,
    ''' and every earlier argument keeps its position.
    ''' </summary>
    Public Declare Function PosoListe2_Bcb Lib "bcb32.dll" (ByRef cip As String, ByRef var() As Type_ListePosologieDetail, ByRef Terrain As String, ByVal Age As Integer, ByVal poids As Integer, ByVal taille As Integer, ByRef Sexe As String, ByRef CodePatho As String, ByVal TypePatho As Integer, ByRef TabCritere() As Type_CodeValeur) As Integer
    Public Declare Function GetPictogramme_Bcb Lib "bcb32.dll" (ByRef cip As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodePicto As String) As Integer
    Public Declare Function AMMEquivalent_Bcb Lib "bcb32.dll" (ByRef CodeAMM As String, ByRef TabAmm() As Type_Mot) As Integer
    ''' <summary>
    ''' cip is passed ByVal, unlike the ByRef cip() of Interactions_Bcb, so the call cannot replace
    ''' the caller's array variable. SurdosageHtml_Bcb and the two Surdosage2 calls declare cip the
    ''' same way.
    ''' </summary>
    Public Declare Function Surdosage_Bcb Lib "bcb32.dll" (ByVal cip() As String, ByRef TabResult() As Type_ControleSurdosage) As Integer
    Public Declare Function SurdosageHtml_Bcb Lib "bcb32.dll" (ByVal cip() As String, ByRef FileName As String, ByRef FileCss As String) As Integer
    ''' <summary>
    ''' The ATC calls mirror the class calls and also use Type_Classe.
    ''' </summary>
    Public Declare Function ProduitClasseATC_Bcb Lib "bcb32.dll" (ByRef CodeCIP As String, ByRef Tableau() As Type_Classe) As Integer
    Public Declare Function LibelleClasseATC_Bcb Lib "bcb32.dll" (ByRef Code_Classe As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function RechercheClasseATCParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByRef var() As Type_Classe, ByRef posit As String, ByVal nombre As Integer) As Integer
    ''' <summary>
    ''' The ALD list uses Type_Tableau, so ALD codes are Integers here, the type ALDPathologies_Bcb
    ''' takes as CodeAld. ALD_Produits_Bcb and ALD_CIM10_Bcb take CodeALD as a String.
    ''' </summary>
    Public Declare Function ListeALD_Bcb Lib "bcb32.dll" (ByRef Tableau() As Type_Tableau) As Integer
    Public Declare Function ALDPathologies_Bcb Lib "bcb32.dll" (ByVal CodeAld As Integer, ByRef CodeATC As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' Medecin and Patient come back as ANSI BSTRs, and Flag goes by value.
    ''' </summary>
    Public Declare Function Recommandations_Bcb Lib "bcb32.dll" (ByRef CodeCIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Medecin As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Patient As String, ByVal Flag As Integer) As Integer
    Public Declare Function ExisteLien_Bcb Lib "bcb32.dll" (ByRef CodeCIP As String) As Integer
    ''' <summary>
    ''' ListeLien_Bcb uses Type_Lien records, and GenererLien_Bcb takes a CodeLien string, the same
    ''' type as the CodeLien field.
    ''' </summary>
    Public Declare Function ListeLien_Bcb Lib "bcb32.dll" (ByRef CodeCIP As String, ByRef TableauLien() As Type_Lien) As Integer
    Public Declare Function GenererLien_Bcb Lib "bcb32.dll" (ByRef CodeLien As String, ByRef Chemin As String) As Integer
    ''' <summary>
    ''' Same inputs as Interactions2_Bcb without the result array, followed by CheminFichier and
    ''' FileCss.
    ''' </summary>
    Public Declare Function Interactions2Html_Bcb Lib "bcb32.dll" (ByRef cip() As String, ByRef Patho() As String, ByRef Qualifiant() As Integer, ByVal Age As Integer, ByVal poids As Integer, ByVal Grossesse As Integer, ByVal Allaitement As Integer, ByRef PtrSexe As String, ByRef CheminFichier As String, ByRef FileCss As String) As Integer
    Public Declare Function ContreIndicationsProfil2Html_Bcb Lib "bcb32.dll" (ByRef Code() As String, ByRef Qualifiant() As Integer, ByRef Origine() As Integer, ByRef Code_CIP() As String, ByVal Age As Integer, ByVal poids As Integer, ByVal Grossesse As Integer, ByVal Allaitement As Integer, ByRef Sexe As String, ByRef FileName As String, ByRef FileCss As String, ByRef TypeAlerte As String) As Integer
    Public Declare Function RechercheClasseATC_Bcb Lib "bcb32.dll" (ByRef Classe As String, ByRef var() As Type_Classe, ByVal Qui As Integer) As Integer
    Public Declare Function RechercheClasseATCLexico_Bcb Lib "bcb32.dll" (ByRef recherche As String, ByRef var() As Type_Classe, ByRef Classe As String) As Integer
    Public Declare Function IdentifiantProduit2_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef Identifiant As Type_Identifiant2) As Integer
    Public Declare Function IsCanicule_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' Same as ContreIndicationsProfil2_Bcb, except that TabCritereBio, an array of
    ''' Type_CodeValeur, sits between Code_CIP and var. The Html form drops var and adds FileName,
    ''' FileCss and TypeAlerte.
    ''' </summary>
    Public Declare Function ContreIndicationsProfil3_Bcb Lib "bcb32.dll" (ByRef Code() As String, ByRef Qualifiant() As Integer, ByRef Origine() As Integer, ByRef Code_CIP() As String, ByRef TabCritereBio() As Type_CodeValeur, ByRef var() As Type_CIProfil2, ByVal Age As Integer, ByVal poids As Integer, ByVal Grossesse As Integer, ByVal Allaitement As Integer, ByRef Sexe As String) As Integer
    Public Declare Function ContreIndicationsProfil3Html_Bcb Lib "bcb32.dll" (ByRef Code() As String, ByRef Qualifiant() As Integer, ByRef Origine() As Integer, ByRef Code_CIP() As String, ByRef TabCritereBio() As Type_CodeValeur, ByVal Age As Integer, ByVal poids As Integer, ByVal Grossesse As Integer, ByVal Allaitement As Integer, ByRef Sexe As String, ByRef FileName As String, ByRef FileCss As String, ByRef TypeAlerte As String) As Integer
    ''' <summary>
    ''' ExisteFicheTransparence_Bcb takes only the CIP string and returns an Integer, while
    ''' FicheTransparence_Bcb uses Type_Lien records, as ListeLien_Bcb does.
    ''' </summary>
    Public Declare Function ExisteFicheTransparence_Bcb Lib "bcb32.dll" (ByRef CodeCIP As String) As Integer
    Public Declare Function FicheTransparence_Bcb Lib "bcb32.dll" (ByRef CodeCIP As String, ByRef TableauLien() As Type_Lien) As Integer
    ''' <summary>
    ''' The only argument is an ANSI BSTR output.
    ''' </summary>
    Public Declare Function VersionFichier_Bcb Lib "bcb32.dll" (<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef version As String) As Integer
    ''' <summary>
    ''' VBByRefStr has the library write into the string's existing ANSI buffer, with the result
    ''' copied back after the call. This is the same treatment the Declare already gives other ByRef
    ''' String parameters that have no attribute.
    ''' </summary>
    Public Declare Function CalculClairance_Bcb Lib "bcb32.dll" (ByVal wValue As Single, ByVal poids As Integer, ByVal Age As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)> ByRef ptrSexe As String, ByVal wType As Integer) As Integer
    ''' <summary>
    ''' CIP_To_CIS_Bcb returns CodeCIS as an ANSI BSTR, and LibelleCIS_Bcb takes Code_CIS as a
    ''' String.
    ''' </summary>
    Public Declare Function CIP_To_CIS_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeCIS As String) As Integer
    Public Declare Function LibelleCIS_Bcb Lib "bcb32.dll" (ByRef Code_CIS As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef LibelleCIS As String) As Integer
    ''' <summary>
    ''' NbUCD is a ByRef Integer the call can write.
    ''' </summary>
    Public Declare Function NombreUCDParCIP_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef NbUCD As Integer) As Integer
    Public Declare Function InteroperabiliteHtml_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef FileName As String, ByRef FileCSS As String) As Integer
    Public Declare Function CIP_Remplacant_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function NiveauInter_Bcb Lib "bcb32.dll" (ByVal Val As Integer) As Integer
    Public Declare Function NiveauCI_Bcb Lib "bcb32.dll" (ByVal Val As Integer) As Integer
    ''' <summary>
    ''' The Posologie record is passed by reference. poids and taille are 32-bit Integers by value,
    ''' and both messages return as ANSI BSTRs.
    ''' </summary>
    Public Declare Function CheckPosologie_Bcb Lib "bcb32.dll" (ByRef Posologie As Type_Posologie, ByVal poids As Integer, ByVal taille As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef MessageDuree As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef MessageQuantite As String) As Integer
    ''' <summary>
    ''' IsAccessoire_Bcb takes only the CIP string, and LibelleAccessoire_Bcb returns an ANSI BSTR.
    ''' </summary>
    Public Declare Function IsAccessoire_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    Public Declare Function LibelleAccessoire_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function RechercheAccessoire_Bcb Lib "bcb32.dll" (ByRef LibelleAccessoire As String, ByVal Tableau() As Type_Tableau) As Integer
    Public Declare Function AccessoireLaboratoires_Bcb Lib "bcb32.dll" (ByRef CodeAccessoire As String, ByVal Tableau() As Type_Tableau) As Integer
    Public Declare Function AccessoireProduits_Bcb Lib "bcb32.dll" (ByRef CodeAccessoire As String, ByVal Tableau() As Type_AccessoireProduit) As Integer
    ''' <summary>
    ''' LibelleNature_Bcb, LibelleVoie_Bcb, LibelleProfil_Bcb and LibelleTerrain_Bcb share one
    ''' shape: a ByRef String in and an ANSI BSTR out.
    ''' </summary>
    Public Declare Function LibelleNature_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LibelleVoie_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LibelleProfil_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function LibelleTerrain_Bcb Lib "bcb32.dll" (ByRef Code_terrain As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function IsMedicament_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    Public Declare Function IsStupefiant_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    Public Declare Function HistoriqueHtml_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef FileName As String, ByRef FileCSS As String) As Integer
    ''' <summary>
    ''' Uses Type_Produit, not Type_MedDC.
    ''' </summary>
    Public Declare Function MedDCToCIP_Bcb Lib "bcb32.dll" (ByRef CodeMedDC As String, ByRef Tab_CIP() As Type_Produit) As Integer
    Public Declare Function LibelleMedDC_Bcb Lib "bcb32.dll" (ByRef CodeMedDC As String, ByRef CodeCIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    Public Declare Function IsMedDC_Bcb Lib "bcb32.dll" (ByRef CodeMedDC As String) As Integer
    ''' <summary>
    ''' Posit is a number passed by value, so the library cannot update it. RechercheMedDCParPas_Bcb
    ''' instead takes Posit as a ByRef String.
    ''' </summary>
    Public Declare Function RechercheMedDCLexico_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByVal Tableau() As Type_MedDC, ByVal Posit As Integer, ByVal nombre As Integer) As Integer
    ''' <summary>
    ''' chaine is written in place, Posit is a ByRef String and nombre is passed by value.
    ''' </summary>
    Public Declare Function RechercheMedDCParPas_Bcb Lib "bcb32.dll" (ByRef chaine As String, ByVal Tableau_Produit() As Type_MedDC, ByRef Posit As String, ByVal nombre As Integer) As Integer
    ''' <summary>
    ''' CIP13_CIP_Bcb and CIP_CIP13_Bcb each take one code string and return one ANSI BSTR.
    ''' </summary>
    Public Declare Function CIP13_CIP_Bcb Lib "bcb32.dll" (ByRef Code_CIP13 As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeCIP7 As String) As Integer
    Public Declare Function CIP_CIP13_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeCIP13 As String) As Integer
    Public Declare Function ActiveCIP13_Bcb Lib "bcb32.dll" (ByVal Val As Integer) As Integer
    ''' <summary>
    ''' Statut is a 64-bit Long passed by value, so it goes to the library as a 64-bit argument,
    ''' unlike the 32-bit Integers beside it.
    ''' </summary>
    Public Declare Function RechercheProduitParStatut_Bcb Lib "bcb32.dll" (ByVal Statut As Long, ByVal Tableau() As String, ByVal Posit As Integer, ByVal nombre As Integer) As Integer
    ''' <summary>
    ''' Code7ou13 is a single ByRef String, and the results use Type_GeneriqueReferent.
    ''' </summary>
    Public Declare Function ReferentGenerique_Bcb Lib "bcb32.dll" (ByRef Code7ou13 As String, ByVal Tableau() As Type_GeneriqueReferent) As Integer

    Public Declare Function HistoriqueLPP_Bcb Lib "bcb32.dll" (ByRef CodeLPP As String, ByVal Tableau As Type_Historique) As Integer
    Public Declare Function ReferenceLPP_Bcb Lib "bcb32.dll" (ByRef CodeLPP As String, ByVal LPPInfo As Type_ReferenceLPP) As Integer
    Public Declare Function ListeLPP_Bcb Lib "bcb32.dll" (ByRef Code7ou13 As String, ByVal Tableau() As Type_Lpp) As Integer
    Public Declare Function InformationProduit_Bcb Lib "bcb32.dll" (ByRef Code7ou13 As String, ByVal ProduitInfo() As Type_ProduitInfo) As Integer
    ''' <summary>
    ''' IsT2a_Bcb takes only the CIP string and returns an Integer.
    ''' </summary>
    Public Declare Function IsT2a_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' Debut and NbElement are 64-bit Longs passed by reference, so the library receives pointers
    ''' to 8-byte values.
    ''' </summary>
    Public Declare Function RechercheLPP_Bcb Lib "bcb32.dll" (ByRef LPSAFEARRAY As Type_Produit, ByRef Debut As Long, ByRef NbElement As Long) As Integer
    Public Declare Function LPPProduits_Bcb Lib "bcb32.dll" (ByRef Code_LPP As String, ByRef Retour As Type_Produit) As Integer
    Public Declare Function Surdosage2Html_Bcb Lib "bcb32.dll" (ByVal cip() As String, ByRef FileName As String, ByRef FileCSS As String) As Integer
    ''' <summary>
    ''' Surdosage2_Bcb uses Type_ControleSurdosage2, and Surdosage2Html_Bcb takes the same ByVal cip
    ''' array.
    ''' </summary>
    Public Declare Function Surdosage2_Bcb Lib "bcb32.dll" (ByVal cip() As String, ByRef TabResult() As Type_ControleSurdosage2) As Integer
    ''' <summary>
    ''' Inclus and Exclus are ByRef strings, as in Lexico_bcb, followed by Hosp and Supprime as
    ''' by-value Integers.
    ''' </summary>
    Public Declare Function RechercheNomLong_Bcb Lib "bcb32.dll" (ByVal Tableau() As Type_Produit, ByRef Inclus As String, ByRef Exclus As String, ByVal Hosp As Integer, ByVal Supprime As Integer) As Integer
    Public Declare Function UCD_CIP_Bcb Lib "bcb32.dll" (ByRef CodeUCD As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef Retour As String) As Integer
    ''' <summary>
    ''' TypeProduit_Bcb and IsCIP_Bcb take only the CIP string.
    ''' </summary>
    Public Declare Function TypeProduit_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    Public Declare Function IsCIP_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' UCD13_UCD_Bcb and UCD_UCD13_Bcb each take one code string and return one ANSI BSTR.
    ''' </summary>
    Public Declare Function UCD13_UCD_Bcb Lib "bcb32.dll" (ByRef CodeUCD13 As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeUCD7 As String) As Integer
    Public Declare Function UCD_UCD13_Bcb Lib "bcb32.dll" (ByRef Code_UCD As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef CodeUCD13 As String) As Integer
    ''' <summary>
    ''' Both Medicabase calls take Code_Medicabase as a ByRef String and use Type_Tableau.
    ''' </summary>
    Public Declare Function GetCodeMedicabase_Bcb Lib "bcb32.dll" (ByRef Code_Medicabase As String, ByVal var() As Type_Tableau) As Integer
    Public Declare Function GetMedDCFromMedicabase_Bcb Lib "bcb32.dll" (ByRef Code_Medicabase As String, ByVal var() As Type_Tableau) As Integer
    ''' <summary>
    ''' CodeALD is a String here, and the results use Type_CodeLibelle.
    ''' </summary>
    Public Declare Function ALD_Produits_Bcb Lib "bcb32.dll" (ByRef CodeALD As String, ByRef Retour() As Type_CodeLibelle) As Integer
    Public Declare Function ListeALD3_Bcb Lib "bcb32.dll" (ByRef Retour() As Type_CodeLibelle) As Integer
    Public Declare Function ProduitsBiosimilaires_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef Retour() As Type_Classe) As Integer
    ''' <summary>
    ''' Both take only the CIP string, while ProduitsBiosimilaires_Bcb above uses Type_Classe.
    ''' </summary>
    Public Declare Function IsBiosimilaire_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    Public Declare Function IsReferentBiosimilaires_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String) As Integer
    ''' <summary>
    ''' Quantite is a Single and the codes and durations are 32-bit Integers, all passed by value.
    ''' The two messages come back as ANSI BSTRs.
    ''' </summary>
    Public Declare Function CheckPosologie2_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByVal Quantite As Single, ByVal codeup As Integer, ByVal Pendant As Integer, ByVal CodeDuree As Integer, ByRef Terrain As String, ByRef Sexe As String, ByVal Age As Integer, ByVal poids As Integer, ByVal taille As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef MessageDuree As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AnsiBStr)> ByRef MessageQuantite As String) As Integer
    Public Declare Function ProduitFamille2_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByVal Tableau_Famille() As Type_Famille) As Integer
    Public Declare Function RechercheFamille2_Bcb Lib "bcb32.dll" (ByRef Famille As String, ByVal Tableau_Famille() As Type_Famille, ByVal Qui As Integer) As Integer
    Public Declare Function Statut2_Bcb Lib "bcb32.dll" (ByRef Code_CIP As String, ByRef Tableau_Statut2 As Type_Statut2) As Integer
    ''' <summary>
    ''' ListeValence_Bcb uses Type_CodeLibelle, whose Code is a String, the same type as the valence
    ''' argument of RechercheVaccinParValence_Bcb.
    ''' </summary>
    Public Declare Function ListeValence_Bcb Lib "bcb32.dll" (ByRef Retour() As Type_CodeLibelle) As Integer
    Public Declare Function RechercheVaccinParValence_Bcb Lib "bcb32.dll" (ByRef valence As String, ByRef Retour() As Type_Vaccin) As Integer
    ''' <summary>
    ''' Same shape as ALD_Produits_Bcb: a CodeALD string and an array of Type_CodeLibelle.
    ''' </summary>
    Public Declare Function ALD_CIM10_Bcb Lib "bcb32.dll" (ByRef CodeALD As String, ByRef Retour() As Type_CodeLibelle) As Integer


#End Region


End Module
