''' <summary>
'''contient les définitions des structures à utiliser dans le programme
''' </summary>
Module structures_privees_dmp
    ''' <summary>
    ''' Module field, so one instance is shared across the whole program.
    ''' </summary>
    Public cps_values As structures_publiques_cartevitale.cps
End Module
