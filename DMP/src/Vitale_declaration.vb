Imports System.Runtime.InteropServices


Public Module structures_publiques_cartevitale

#Region "Structures"

    ''' <summary>
    ''' Fixed-width record filled by marshalling. Each VBFixedString length must equal its
    ''' SizeConst, and field order sets the offsets, so resizing or moving one field shifts every
    ''' field after it. The fields total 92 characters.
    ''' </summary>
    Public Structure situation_cps
        <VBFixedString(2),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim modeex() As Char 'Type       Length  Usage
        <VBFixedString(2),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim secteur() As Char 'Numérique 2       Préservation d’origine
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim typidstruc() As Char 'Binaire°   1           Obligatoire : Code relatif au type de Numéro National de la structure.
        <VBFixedString(14),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=14)> Dim noidstruc() As Char 'Chaîne     14          Obligatoire : Numéro National de la structure.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim cleidstruc() As Char 'Binaire    1           Obligatoire : Clé associée au Numéro National de la structure.
        <VBFixedString(40),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=40)> Dim raisonsoc() As Char 'Chaîne     40          Optionnel   : Raison sociale 1 ou Enseigne usuelle de la structure.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim typidps() As Char 'Binaire°   1           Obligatoire : Code relatif au type de Numéro National du Personnel de Santé (NNPS) effectuant la prestation.
        <VBFixedString(8),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim noidps() As Char 'Chaîne     8           Obligatoire : Numéro National du Personnel de Santé (NNPS) n°1 effectuant la prestation.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim cleidps() As Char 'Binaire    1           Obligatoire : Clé associée au Numéro National du Personnel de Santé (NNPS) n°1 effectuant la prestation.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim typidre() As Char 'Binaire°   1           Obligatoire : Code relatif au type de RPPS de la structure.
        <VBFixedString(8),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim noidre() As Char 'Chaîne     8           Obligatoire : Numéro RPPS de la structure.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim cleidre() As Char 'Binaire    1           Attention : clé non utilisée, à mettre à blanc.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim codconv() As Char 'Binaire°   1           Obligatoire : Code conventionnel du PS cf.Table 3A - Liste des codes conventionnels du Personnel de Santé (PS) effectuant la prestation.
        <VBFixedString(2),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim codspe() As Char 'Binaire°   2           Obligatoire : Code spécialité du PS cf.Table 3B - Liste des codes spécialités du Personnel de Santé (PS) effectuant la prestation.
        <VBFixedString(2),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim codzt() As Char   'Binaire°   2           Obligatoire : Code zone tarifaire cf.Table 2 -  Liste des Zones Tarifaires.
        <VBFixedString(2),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim codzik() As Char  'Binaire°   2           Obligatoire : Code indice kilométrique cf.Table 1 - Liste des Indices Kilométriques.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim codagr1() As Char 'Binaire°   1           Obligatoire : Code corps d’exercice du PS n°1 effectuant la prestation cf. Table 4 - Code corps d’exercice.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim codagr2() As Char 'Binaire    1           Obligatoire : CPS : Numéro du CPS effectuant la prestation.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim codagr3() As Char 'Binaire    1           Obligatoire : CPS : Clé du numéro du CPS effectuant la prestation.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim habfse() As Char 'Binaire    1           Obligatoire : Mode d’habilitation d’envoi d’une FSE ou bordereau.
        <VBFixedString(1),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim hablot() As Char  'Binaire    1           Obligatoire : Mode d’habilitation d’envoi d’un lot.
    End Structure

    Public Structure t_CPS                      ' informations construites à partir de la structure situation_cps
        Dim nomPS As String
        Dim prenomPS As String
        Dim adeli As String
        Dim rpps As String
        Dim AM As String
        Dim RAISON_SOCIALE As String
        Dim secteurActivite As String
        Dim identifiant_structure As String
        Dim savoirFaire As String
    End Structure
    Public Structure leccartevitale
        <VBFixedString(8),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim nomres() As Char
        <VBFixedString(8),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim Date_Renamed() As Char
        <VBFixedString(8),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim datpres() As Char
    End Structure
    Public Structure leccps
        <VBFixedString(8),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim nomres() As Char
        <VBFixedString(10),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Dim codport() As Char
    End Structure
    Public Structure saisieprestation
        <VBFixedString(10),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=10)> Dim datpres() As Char
        <VBFixedString(30),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=30)> Dim libprest() As Char
    End Structure
    Public Structure presta
        <VBFixedString(4),
         MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim Code() As Char
        Dim montantt As Single
        Dim Quantite As Single
        Dim coef As Single
    End Structure
    ''' <summary>
    ''' VBFixedArray(10) means 11 entries, 0 to 10, but the array stays Nothing until Initialize is
    ''' called.
    ''' </summary>
    Public Structure prestationu
        <VBFixedArray(10)> Dim presta1() As presta

        ''' <summary>
        ''' Each prestationu value needs its own call. ReDim replaces any entries already stored.
        ''' </summary>
        Public Sub Initialize()
            ReDim presta1(10)
        End Sub
    End Structure
    ''' <summary>
    ''' Fixed-width marshalled record totalling 302 characters. Lengths and order must stay in step
    ''' with the layout it is read from.
    ''' </summary>
    Public Structure beneficiaire

        <VBFixedString(1),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim typid() As Char 'T--+>  Type d'identifiant médical       O   Attention, le code relatif au type de NIR assuré et bénéficiaire est toujours „1‟
        <VBFixedString(13),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=13)> Dim noimmat() As Char 'T--> Numéro d’immatriculation O   Numéro de sécurité sociale de l’adhérent
        <VBFixedString(2),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim clemat() As Char 'T--> Clé associée au Numéro d’Immatriculation O
        <VBFixedString(2),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim codregime() As Char 'T--> Code Régime d’appartenance des bénéficiaires O   Selon Table 8 voir tables avec version
        <VBFixedString(3),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Dim caisse() As Char 'T--> Numéro de Caisse gestionnaire O   Selon Table 8 voir tables avec version
        <VBFixedString(4),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim centre() As Char 'T--> Numéro de Centre gestionnaire
        <VBFixedString(2),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim codgest() As Char 'T--> Code Gestion
        <VBFixedString(27),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim nompat() As Char 'T--> Nom patronymique O   Renseigné si présent sur la Carte Vitale.

        'sinon  Code : Alt   0160 ou 255 
        'Valeurs possibles : Les 127 premiers AsCII. Voir Table des caractères « A » en annexe. C'est le nom patronymique : c’est le nom de naissance, i.e. le nom qui est porté au moment où l’enfant est inscrit sur le registre d’état civil la première fois.
        <VBFixedString(27),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim nom() As Char 'T-->   Nom usuel C   Euros Renseigné si présent sur la Carte Vitale.          Le nom c’est le nom que le titulaire de l’identifiant utilise effectivement.
        <VBFixedString(27),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim prenom() As Char 'T-->   Prénom          O   Renseigné si présent sur la Carte Vitale.
        <VBFixedString(160),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=160)> Dim adresse() As Char 'T-->   Adresse O   Renseigné si présent sur la carte vitale.

        'Devient un bloc de 4 ou 5 lignes par concaténation avec un caractère †.                  En lecture∕saisie les caractères des libellés sont convertis en majuscules.
        'Les caractères Spéciaux, Accentués et Ligature sont remplacés par leur équivalent non accentués.
        '•	Le caractère **** (code Alt 138 monoligne) est remplacé par le caractère ** (code Alt 10 Bi ligne ) 
        '•	Un codage spécifique du caractère « Å » y est prévu (code Alt 13). Il convient de le vérifier relativement à la norme adoptée par l’éditeur. 
        '                 Attention le code Alt 008 renvoi sur la carte vitale un [ (crochet ouvrant).
        '1	Ligne0      Caractère de séparation § (Alt 129)    Ligne1   Caractère de séparation § (Alt 129)    Ligne2   Caractère de séparation § (Alt 129)                     Ligne3   Caractère de séparation § (Alt 129)  Ligne 4
        '2	Caractère de séparation § (Alt 129) 	Ligne1   18 caractères  Caractère de séparation § (Alt 129)	Ligne2   32 caractères   Caractère de séparation § (Alt 129) 	Ligne3   32 caractères   Caractère de séparation § (Alt 129) 	Ligne4 
        '3	28 caractères       Caractère de séparation § (Alt 129)	Ligne2   32 caractères   Caractère de séparation § (Alt 129) 	Ligne3   32 caractères   Caractère de séparation § (Alt 129) 	Ligne4   32 Caractères	Caractère de séparation § (Alt 129) 

        <VBFixedString(8),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim datnais() As Char 'T-->  Date de Naissance O   Le format de la date à utiliser est JJMMSSAAAA on passe de 8 au lieu de 7

        <VBFixedString(1),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim rangg() As Char 'T--> Rang gémellaire C Euros Non Renseigné si Date de naissance <> 01012000
        <VBFixedString(2),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim qualite() As Char 'T--> Qualité O   Espace Non transmis par : Cartes SESAM-vitale         Renseigné par : Dernière version
        <VBFixedString(1),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim ouvdroits() As Char 'T--> Ouverture de droits O Non transmis par : Cartes SESAM-vitale.                  Renseigné par : Dernière version.                            Attention  Ce code diffère de celui du Ruf.         Valeurs possibles : „ » ( carte classique   ou « E » ( ouverture limitée
        <VBFixedString(1),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim ald() As Char 'T--> ALD Assuré Exonéré du Ticket Modérateur C Renseigné seulement si diffèrent de Espace
        <VBFixedString(4),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim situ() As Char 'T--> Situation     C   Espace Non transmis par : Cartes SESAM-vitale.         Renseigné par : Dernière version.   Valeurs possibles : 0002 ( C.M.U. Base Valide au sens  maladie et maternité. Autres valeurs: Espace
        <VBFixedString(8),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim complidmut() As Char 'T-->  Identifiant de la Mutuelle pour la Télétransmission    C  Espace   Renseigné si présent sur la Carte Vitale.  . Identifiant de la Mutuelle pour la Télétransmission
        <VBFixedString(1),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim complod() As Char 'T-->  Ouverture de droits C Espace   Renseigné si présent sur la Carte Vitale.  Valeurs possibles : « O » ( Ouverture de droit Mutualiste
        <VBFixedString(8),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Dim complgar() As Char   'T-->     Garanties C    Espace  Renseigné si présent sur la Carte Vitale.                   Pas de codification des garanties particulière.
    End Structure


    'nom prenom assuré de la carte vitale
    Partial Public Class donnpatass                 'informations construites à partir des structures situation-beneficiaire et situation-assure
        Public nom As String
        Public prenom As String
        Public nomass As String
        Public prenomass As String
        Public adresse As String
        Public datenais As String
        Public numeroimm As String
        Public qualite As String
        Public typident As String
    End Class
    'Gestion de la Carte Vitale
    Public Structure cps
        Dim titucps As titu_cps
        ''' <summary>
        ''' Nothing until a List is created, so it must be assigned before blocks are added.
        ''' </summary>
        Dim situcps As List(Of SSVBloc)
        'situcps(i).Type 110          C    O   Octet(s)    O
    End Structure

    ''' <summary>
    ''' Fixed-width marshalled record totalling 90 characters. Lengths and order fix the offset of
    ''' each field.
    ''' </summary>
    Public Structure titu_cps
        <VBFixedString(2),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim typcarte() As Char
        <VBFixedString(1),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim tyidnat() As Char 'Initialisé à 6 pour identifier le titulaire par son
        <VBFixedString(30),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=30)> Dim noident() As Char 'N° ADELI. Cadrage à droite, 0 significatifs.
        <VBFixedString(1),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=1)> Dim cleident() As Char 'Clé associée au N° ADELI. Attention, cette clé est soumise
        'à modification par l’AIR et doit être éliminée.
        <VBFixedString(2),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Dim codciv() As Char
        <VBFixedString(27),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim nom() As Char
        <VBFixedString(27),
        MarshalAs(UnmanagedType.ByValArray, SizeConst:=27)> Dim prenom() As Char
    End Structure
    Public Structure droitsprofsante
        'eValeurSpecialitePourZT = 1 Alors
        '   'c'est un médecin
        'eValeurSpecialitePourZT = 2 Alors
        '   'c'est un dentiste
        'eValeurSpecialitePourZT = 6 Alors
        '   'C'est un laboratoire
        Dim specialite As Short  '1 : Médecin traitant Classe A - 2 : Médecin traitant Classe B - 3 : Spécialistes classe C - 4 : Auxillaires médicaux - 6 - Dentiste
        ''' <summary>
        ''' Nothing until ReDimmed.
        ''' </summary>
        Dim prestations() As String 'si Valeur spécialité pour ZT différent de 1 , 2, 3, 6 ou 7 alors        si Lieu de prestation ( CODE_LIEU_PRESTATION ) différent de 11 ou 12 ou 13 alors        Ecran de sélection de prestation gérées par l‟industriel.
        'Lieu de prestation : Sélection OBLIGATOIRE : 11 : Cabinet du professionnel de Santé  12 : Domicile du patient  13 : Recherche Médicale.
    End Structure


#End Region


#Region "Liste des constantes"

    Public Const FISISV_SEPAR As String = "<#F>"
    Public Const FCC_EMETTEUR As String = "000000"
    Public Const FCC_VERSION As String = "01.01"
    Public Const FCC_OS As String = "07"
    Public Const FCC_QUANTITE1 As String = "00000001"
    Public Const MIF_EMETTEUR As String = "000000"
    Public Const MIF_VERSION As String = "02.00"
    Public Const MIF_OS As String = "07"
    Public Const MIF_QUANTITE1 As String = "00000001"
    Public Const TABUL As String = "    "


#End Region


#Region "Variables publiques"

    Public cps1 As cps
    Public leccps1 As leccps


    Public cv1 As cartevitale
    Public droitspresta As droitsprofsante
    Public forclost, indjust, frfeuro, enchargsoin, wsignerfse, oklirevitale, oklirecps, loginpresente As Short
    Public Const numeroagrement As String = "XXXXXXXXXXXX"
    Public emissionps As Short
    ''' <summary>
    ''' Declared without a type, so it is an Object and takes a value of any type.
    ''' </summary>
    Public codepin
    Public pasdelecteur As Short
    Public identpatient As Integer
    Public modifcomboprescripteur, modifcombobanques As Short
    Public lFSEvisuARL As Integer
    Public nouveauapp As Short
    Public wbanque, wspecia As String
    Public G_modedemonstration As Boolean
    Public typpar As Short
    Public controleorigine As Control
    Public soinsdentaires As Boolean
    Public hauteur1liste As Single
    Public sqlstr As String
    Public indpat As Short
    Public libspe As String
    Public lecturemanuellevitale As Boolean
    Public oldnum, oldnompre As String

    ''' <summary>
    ''' Like cv1, its benef and cbenef arrays are Nothing until Initialize is called on it.
    ''' </summary>
    Public VITALE As cartevitale
    Public eccbenvit As Boolean
    Public alsacemoselle As String
    Public benec As Short
    Public identvit As String
    Public tbv As String
    Public indbvit As Short
    Public enlecturevit As Boolean
    Public timerlongvit As Integer
    Public timercourtvit As Integer
    Public vitpresente As Boolean

    ''' <summary>
    ''' FieldsCount is kept apart from the length of Fields. Code that fills Fields must set it too,
    ''' as conversionmutuelle131140 does.
    ''' </summary>
    Public Structure SSVBloc
        ' Structure utilisée par la librairie SSV
        Dim Type As Integer
        ' renvoie le bloc SSV ellement dit
        Dim Fields() As String
        Dim FieldsCount As Integer
        ' Mis à jour lors de l'appel à la fonction ParseString
    End Structure
    Public assurecomp131 As SSVBloc


    ''' <summary>
    ''' Assigning one cartevitale to another copies only the references to benef, cbenef and each
    ''' SSVBloc's Fields. Both copies then read and write the same beneficiary data.
    ''' </summary>
    Public Structure cartevitale
        Dim assure As SSVBloc   ' lecture S01 ( SSVtype 101 = S.S.V. De l‟assuré )
        Dim amofamille As SSVBloc
        Dim accidenttravail As SSVBloc
        ''' <summary>
        ''' Twenty slots, indexes 0 to 19. cbenef is indexed by the same beneficiary number as
        ''' benef.
        ''' </summary>
        <VBFixedArray(19)> Dim benef() As SSVBloc    ' 2 au maxi ( 1 adulte et maxi 19 enfants ) lecture s02 et s03 ( SSVtype 102 = S.S.V. Du bénéficiaire )
        <VBFixedArray(19)> Dim cbenef() As complementbeneficiaire140
        Dim orgadest As String
        Dim centreinfo As String

        ''' <summary>
        ''' Must run before benef or cbenef is indexed, since a new cartevitale holds Nothing for
        ''' both arrays. ReDim discards anything already stored.
        ''' </summary>
        Public Sub Initialize()
            ReDim benef(19)
            ReDim cbenef(19)
        End Sub
    End Structure
    ''' <summary>
    ''' A variable of this type that is never assigned reads as eModeLecteur131, the value 0.
    ''' </summary>
    Public Enum eModeLecteur
        eModeLecteur131 = 0
        eModeLecteur140 = 1
    End Enum
    Public ModeLecteurSV As eModeLecteur
    ''' <summary>
    ''' Nothing until assigned. nbstruct140 holds its count separately and must be kept in step by
    ''' hand.
    ''' </summary>
    Public struct140 As SSVBloc()
    Public nbstruct140 As Short

    ''' <summary>
    ''' Eleven entries, indexes 0 to 10.
    ''' </summary>
    Public pr(10) As saisieprestation
    ''' <summary>
    ''' Eleven entries, 0 to 10. Each starts with presta1 set to Nothing until its Initialize runs.
    ''' </summary>
    Public prestations(10) As prestationu
    ''' <summary>
    ''' Twenty-one entries, indexes 0 to 20.
    ''' </summary>
    Public PatientVitale(20) As donnpatass


    ''' <summary>
    ''' Every array here is Nothing until it is ReDimmed. Each nb counter holds the number of blocks
    ''' stored in the array it precedes, so the two must be updated together.
    ''' </summary>
    Public Structure complementbeneficiaire140        'construite à partir de la structure compléments bénéficiaire V01.40
        Dim presencegroupe105 As Boolean               'Type = 105 tantiemes de remboursment
        Dim nbperdamo As Short
        Dim perdamo() As SSVBloc  'V01.40 Type = 106 liste des périodes de droit AMO
        Dim nbpercc As Short
        Dim percc() As SSVBloc  'Type = 1, Value[1,1] = C.C. : Complément CMU (et/ou CMUC)‚ Value[1,2] = Code organisme de la mutuelle     //V01.40
        Dim nbmutuelle As Short
        Dim mutuelle() As SSVBloc  'Type = 104 : ‚ Optionnel  ‚ Complémentaire et/ou ex-non salarié (de type Mutuelle, Assurance ou IP)Value[1,1] = Code organisme de l‟assureur formaté sur 8 caractères ‚ Value[2,1] = Identifiant Assureur formaté sur 32 caractères         //19     V01.40 compte non utilisé dans cette fonction
        Dim nbpermutuelle As Short
        Dim perdmut() As SSVBloc  'Type = 107 : Liste des périodes de droits Mutuelle
        Dim nbdonneescomp As Short
        Dim donneescomp() As SSVBloc  'Type = 10 : Données Complémentaires concernant les Bénéficiaires ‚ Value[1,1] = Identifiant Mutuelle, Value[1,2] = Type d’identifiant Médical Bénéficiaire,              Value[1,3] = Nature de l’Identifiant Médical du Bénéficiaire, Value[1,4] = Numéro d’immatriculation,               Value[1,5] = Clé du Numéro d’immatriculation ‚
        Dim nbrufcomp As Short
        Dim rufcomp As SSVBloc  'TLV 33 : Informations Médicales relatives à l'Assuré
    End Structure


    Public VITALE_TYPE_IDENTIFICATION, VITALE_NUMERO_IMMAT,
    VITALE_CLE_MATRICULE, VITALE_CODE_REGIME, VITALE_CAISSE_GESTIONNAIRE, VITALE_CENTRE_GESTIONNAIRE,
    VITALE_CODE_GESTION, VITALE_NOM_PATRO, VITALE_NOM_USUEL, VITALE_PRENOM, VITALE_ADRESSE, VITALE_DATE_NAISSANCE,
    VITALE_RANG_GEMELLAIRE As Integer
    Public VITALE_QUALITE As Short
    Public VITALE_OUVERTURE_DROITS, VITALE_ALD, VITALE_SITUATION,
    VITALE_COMPL_MUTUELLE, VITALE_COMPL_OUVERTURE_DROITS, VITALE_COMPL_GARANTIES, VITALE_NIR_CERTIFIE,
    VITALE_CLE_NIR_CERTIFIE,
    VITALE_DATE_NIR_CERTIFIE, VITALE_TYPE_LECTURE, VITALE_NO_BLOC_BENEFICIAIRE, VITALE_NO_BLOC_ASSURE As Integer


    'mutuelle
    Public VITALE_MUT_IDENT, VITALE_MUT_GARANTIES, VITALE_MUT_INDICTRT, VITALE_MUT_TYPSERVSTS,
    VITALE_MUT_SERVICESSTS, VITALE_MUT_AIGUILLAGESTS, VITALE_MUT_DEBUTDROITS, VITALE_MUT_FINDROITS As Short

    'complémentaires
    Public VITALE_COMPL_COMPB2, VITALE_COMPL_COMPEDI, VITALE_COMPL_ADHERENT, VITALE_COMPL_INDICTRT,
    VITALE_COMPL_DEBUTVALID, VITALE_COMPL_FINVALID,
    VITALE_COMPL_ROUTAGE, VITALE_COMPL_IDENTHOTE, VITALE_COMPL_DOMAINE, VITALE_COMPL_AIGUILLAGESTS, VITALE_COMPL_TYPSERVSTS,
    VITALE_COMPL_SERVICESSTS, VITALE_RUF_DONNEESBENEF, VITALE_TYPE_CARTE, VITALE_NUMERO_SERIE As Short

    Public VITALE_MODE_TLA As Boolean

    ''' <summary>
    ''' These are Short. VITALE_NOMBRE_PERIODES_DROITS_AMO is used as an index into an SSVBloc's
    ''' Fields, and it reads as 0 until it is assigned.
    ''' </summary>
    Public VITALE_DATE_FIN_VALIDITE, VITALE_DONNEES_RUF1, VITALE_DONNEES_RUF2, VITALE_DONNEES_RUF,
    VITALE_ADRESSE2, VITALE_ADRESSE3, VITALE_ADRESSE4, VITALE_ADRESSE5, VITALE_RUF_FAMILLE, VITALE_SERVICE_AMO,
    VITALE_DEBUT_SERVICE_AMO, VITALE_FIN_SERVICE_AMO, VITALE_RUF_AMO, VITALE_NOMBRE_PERIODES_DROITS_AMO,
    VITALE_NOMBRE_PERIODES_DROITS_AMC, VITALE_NOMBRE_PERIODES_COUVERTURE As Short

    Public G_resCPS As String
    Public G_resVitale As String
    Public lectureOK As Boolean = False

    Public enlecturecps, encoursagrement As Boolean

    Public ret, noidpat As Integer

    Public dyna_patient, snap_patient, snap_orgadest, snap_jc As DAO.Recordset
    Public snappass, dynaapp As DAO.Recordset
    Public l_agepoids, l_age, l_poids, l_saut As String
    Public lecteurunquarante As Boolean            'tag pour guider la lecture de la carte vitale :  sur lecteur 1.40 ou lecteur 1.31

#End Region

    ''' <summary>
    ''' Builds one complementary-insurer block in cbenef(indm) from the older-format beneficiary
    ''' block benef(indm). The two arrays share the same beneficiary index, so indm must be 0 to 19
    ''' and VITALE must have been initialised. indm is passed ByRef but is not changed here.
    ''' </summary>
    Public Sub conversionmutuelle131140(ByRef indm As Short)
        VITALE.cbenef(indm).nbmutuelle = VITALE.cbenef(indm).nbmutuelle + 1
        ' ReDim Preserve keeps the blocks already stored and sizes the array to the new count. The
        ' new block therefore takes the last slot, and with a count of 0 beforehand it lands at
        ' mutuelle(1), leaving mutuelle(0) as an empty SSVBloc.
        ReDim Preserve VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle)
        ' Six entries, indexes 0 to 5, matching the FieldsCount set next. Both must change
        ' together if fields are added.
        ReDim Preserve VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(5)
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).FieldsCount = 6
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Type = 107
        ' Reads fields 7 and 8 of benef(indm), so that block must hold at least nine fields or
        ' indexing throws.
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(0) =
            Format(Trim(VITALE.benef(indm).Fields(7)), "00000000")
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(1) = Trim(VITALE.benef(indm).Fields(8))
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(2) = "32"
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(3) = ""
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(4) = ""
        VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(5) = ""
        ' A seven-character code is rebuilt from the trimmed source with a leading 0, so 1234567
        ' becomes 01234567. Codes of any other length keep what Format produced.
        If Len(VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(0)) = 7 Then _
VITALE.cbenef(indm).mutuelle(VITALE.cbenef(indm).nbmutuelle).Fields(0) = "0" + Trim(VITALE.benef(indm).Fields(7))
        ' si le code mut longueur 7 il ny a pas de clé, j'ajoute un 0 pour aligner à droite d'ou le problème précédent
        Dim i, j, k As Short
        j = Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))
        ' calculer la position du nombre de bénéficiaires
        j = Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO + 1 + 2 * Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO))))
        ' Val returns 0 for an empty or non-numeric field, so a missing count also skips the
        ' period fields.
        If j = 0 Then GoTo pasdeperiode
        ' k is the first field after that second count. With the index at 20 and n = 2, k = 20 + 4
        ' + 1 + 1 = 26. The loop then covers 2 * j + 1 fields from k.
        k = VITALE_NOMBRE_PERIODES_DROITS_AMO + 2 * Val(VITALE.benef(indm).Fields(VITALE_NOMBRE_PERIODES_DROITS_AMO)) + 1 + 1
        ' The count of AMO periods n sits at VITALE_NOMBRE_PERIODES_DROITS_AMO and each period
        ' takes two fields, so the next count is read at that index + 1 + 2n. With the index at 20
        ' and n = 2, it comes from field 25. The first value given to j is always replaced by the
        ' second.
        For i = k To k + 2 * j
        Next
pasdeperiode:
    End Sub
    Declare Function Flic32c_VerifLicence Lib "Flic32c.DLL" (ByVal lProduit As Integer, ByVal lModule As Integer, ByVal bDemander As Integer, ByVal bPremiereExecUniquement As Integer) As Integer

    Declare Function FISIBE_VersionNumber Lib "FISIBE.DLL" () As Integer

    ''' <summary>
    ''' The DLL writes into pbuf, so it must already hold lbuf characters.
    ''' </summary>
    Declare Function FISIBE_LireCarteSIS Lib "FISIBE.DLL" (ByVal iTypeLecteur As Integer, ByVal pbuf As String, ByVal lbuf As Integer, ByVal lAvecMessages As Integer) As Integer

    Declare Function FISIBE_LireCarteCI Lib "FISIBE.DLL" (ByVal iTypeLecteur As Integer, ByVal pbuf As String, ByVal lbuf As Integer, ByVal lAvecMessages As Integer) As Integer

    Sub initialiserLectureCarteVitale()
        Try
            If Not ServiceCommon.initialiser_carte_vitale(G_resVitale, CVcompteur) Then
                Exit Sub
            End If


        Catch ex As Exception

        End Try
    End Sub
End Module
