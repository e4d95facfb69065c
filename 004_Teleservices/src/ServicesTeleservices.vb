''' <summary>
''' Addresses of the teleservices. Each is read from the teleservices ini (section urlServices,
''' key = the service's name) so that an installation, or a test, can point a service elsewhere.
''' </summary>
Public Module ServicesTeleservices

    Private ReadOnly adressesParDefaut As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"ICIR", "https://services-ps.ameli.fr/lps"},
        {"IDIR", "https://services-ps.ameli.fr/lps"},
        {"IMTi", "https://services-ps.ameli.fr/lps"},
        {"DMTi", "https://services-ps.ameli.fr/lps"},
        {"ADRi", "https://services-ps.ameli.fr/lps"},
        {"HRi", "https://services-ps.ameli.fr/lps"},
        {"AUTH_APCV", "https://ias.apcv.sesam-vitale.fr:443/wssoap/apcv/auth/1/0"},
        {"SIGN_APCV", "https://ias.apcv.sesam-vitale.fr:443/wssoap/apcv/sign/1/0"},
        {"EPRESC", "https://services-ps.ameli.fr/lps"}}

    Public Function urlService(ByVal nomService As String) As String
        Dim defaut As String = ""
        adressesParDefaut.TryGetValue(nomService, defaut)
        Dim valeur As String = Space(512)
        Dim n As Integer = DeclareCS32.GetPrivateProfileString("urlServices", nomService, defaut, valeur, 512, structures_publiques_generales.tcecini)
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
