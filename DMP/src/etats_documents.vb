''' <summary>
''' States of a document sent by MSSanté (etat of Historique_MsSante).
''' </summary>
Public Enum etatMsSante As Integer
    ME_ENVOYE = 1
    ME_RECU = 2
    ME_REFUSE = 3
    ME_ERREUR = 4
End Enum

''' <summary>
''' Nature of a local document with respect to the DMP; the values follow those of etat_dmp.
''' </summary>
Public Enum naturedocument As Integer
    ND_NONPRESENTDMP = 0
    ND_DISPONIBLE = 1
    ND_ARCHIVE = 2
    ND_SUPPRIME = 3
    ND_MSSANTE_ERREUR_ENVOI = 5
End Enum
