' Module of shared Short constants that give field positions, plus a specialty check that accepts
' every input.
Option Strict On
Option Explicit On

Module CPSUtil

    ''' <summary>
    ''' Positions 0 through 6 form one numbered set of identity fields, and the next set restarts at
    ''' 0, so each constant only matches the record layout it was numbered for.
    ''' </summary>
    Public Const CPS_TYPE_CARTE As Short = 0
    Public Const CPS_TYPE_IDENT As Short = 1
    Public Const CPS_NUMERO_IDENT As Short = 2
    Public Const CPS_CLE_IDENT As Short = 3
    Public Const CPS_CIVILITE As Short = 4
    Public Const CPS_NOM As Short = 5
    Public Const CPS_PRENOM As Short = 6
    ''' <summary>
    ''' This set runs from 0 through 20 without gaps, and its low values coincide with the first
    ''' set's, for example CPS_NUMERO_SITUATION and CPS_TYPE_CARTE are both 0.
    ''' </summary>
    Public Const CPS_NUMERO_SITUATION As Short = 0
    Public Const CPS_MODE_EXERCICE As Short = 1
    Public Const CPS_STATUT_EXERCICE As Short = 2
    Public Const CPS_SECTEUR_ACTIVITE As Short = 3
    Public Const CPS_TYPE_IDENT_STRUCTURE As Short = 4
    Public Const CPS_IDENT_STRUCTURE As Short = 5
    Public Const CPS_CLE_IDENT_STRUCTURE As Short = 6
    Public Const CPS_RAISON_SOCIALE_STRUCTURE As Short = 7
    Public Const CPS_IDENT_FACTURATION As Short = 8
    Public Const CPS_CLE_IDENT_FACTURATION As Short = 9
    Public Const CPS_IDENT_REMPLACE As Short = 10
    Public Const CPS_CLE_IDENT_REMPLACE As Short = 11
    Public Const CPS_CODE_CONVENTION As Short = 12
    Public Const CPS_CODE_SPECIALITE As Short = 13
    Public Const CPS_ZONE_TARIFAIRE As Short = 14
    Public Const CPS_ZONE_IK As Short = 15
    Public Const CPS_AGREMENT1 As Short = 16
    Public Const CPS_AGREMENT2 As Short = 17
    Public Const CPS_AGREMENT3 As Short = 18
    Public Const CPS_HABILITATION_FSE As Short = 19
    Public Const CPS_HABILITATION_LOT As Short = 20

    ''' <summary>
    ''' Sets its result to True and never reads the argument, so every caller gets True, even one
    ''' that passes Nothing, and the ByRef argument is left unchanged.
    ''' </summary>
    Public Function verifspecialitevalide(ByRef specialite As Object) As Boolean

        verifspecialitevalide = True

    End Function

End Module
