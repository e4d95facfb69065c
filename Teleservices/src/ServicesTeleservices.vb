''' <summary>
''' Addresses of the teleservices. Each is read from the teleservices ini (section urlServices,
''' key = the service's name); there is no default address.
''' </summary>
Public Module ServicesTeleservices

    Public Function urlService(ByVal nomService As String) As String
        Dim valeur As String = Space(512)
        Dim n As Integer = DeclareCS32.GetPrivateProfileString("urlServices", nomService, "", valeur, 512, structures_publiques_generales.tcecini)
        Return Left(valeur, n)
    End Function

    ''' <summary>
    ''' Binding of the SOAP teleservices: HTTPS, or plain HTTP when the address says so.
    ''' </summary>
    Public Function bindingService(ByVal url As String) As ServiceModel.BasicHttpBinding
        Dim b As ServiceModel.BasicHttpBinding
        If url.StartsWith("https", StringComparison.OrdinalIgnoreCase) Then
            b = New ServiceModel.BasicHttpBinding(ServiceModel.BasicHttpSecurityMode.Transport)
        Else
            b = New ServiceModel.BasicHttpBinding(ServiceModel.BasicHttpSecurityMode.None)
        End If
        b.MaxReceivedMessageSize = 16 * 1024 * 1024
        Return b
    End Function

End Module
