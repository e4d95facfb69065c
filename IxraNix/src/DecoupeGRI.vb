Option Strict Off
Option Explicit On

''' <summary>Widths of the screens' grid, given as they were drawn for the original screen. The forms
''' here are laid out at their drawn size, so a width is used as it was drawn (Form2 and Form3 place
''' their object icons 36 pixels apart, as Form4ord asks through LargeurEcran_Orig(36)).</summary>
Module DecoupeGRI
    Public Function LargeurEcran_Orig(ByVal l_largeur As Integer) As Integer
        Return l_largeur
    End Function
End Module
