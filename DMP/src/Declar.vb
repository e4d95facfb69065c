''' <summary>
''' Declares one native entry point imported from Flic32c.DLL, callable program-wide.
''' </summary>
Module Declar

#Region "Déclarations API"

    ''' <summary>
    ''' The caller supplies pbuf as a string buffer for the native call.
    ''' </summary>
    Declare Function Flic32c_GetSerialNumber Lib "Flic32c.DLL" Alias "Flic32c_GetSerialNumber" (ByVal pbuf As String) As Integer

#End Region

End Module
