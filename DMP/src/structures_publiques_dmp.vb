''' <summary>
'''structures à déclarer en public
''' </summary>
Public Module structures_publiques_dmp

    ''' <summary>
    ''' Explicit values fix each state's integer; zero, the default, means NonPresent.
    ''' </summary>
    Public Enum etat_dmp As Integer
        NonPresent = 0
        Accessible = 1
        Archive = 2
        Supprime = 3
    End Enum

End Module
