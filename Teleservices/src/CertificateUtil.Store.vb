Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Rest of CertificateUtil (DMP/src/CertificateUtil.vb): adding a certificate to a store.
''' </summary>
Partial Public Module CertificateUtil

    ''' <summary>
    ''' Adds cert to the Personal store of location (kept if already there).
    ''' </summary>
    Public Sub PutCertificateToStore(ByVal cert As X509Certificate2, ByVal location As StoreLocation)
        Dim store As New X509Store(StoreName.My, location)
        store.Open(OpenFlags.ReadWrite)
        Try
            store.Add(cert)
        Finally
            store.Close()
        End Try
    End Sub

End Module
