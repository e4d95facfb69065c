Imports System.Security.Cryptography.X509Certificates
Imports Xunit
Imports Teleservices

''' <summary>
''' Checking a certificate against a revocation list (the CRL is read through CryptoApi the way
''' crypt32 hands it over). The certificates and the list were made for the test by a test
''' authority: the list revokes serial 1234ABCD, not 0A01.
''' </summary>
Public Class RevocationTests

    ''' <summary>
    ''' Each constant holds Base64 text that the test decodes to bytes before use, so the test reads
    ''' no files and needs no certificate store.
    ''' </summary>
    Private Const CertificatRevoque As String = "MIIBmjCCAQMCBBI0q80wDQYJKoZIhvcNAQELBQAwEjEQMA4GA1UEAwwHQ0EgVGVzdDAeFw0yNjEyMTQyMDM5MzRaFw0zNjEyMTEyMDM5MzRaMBYxFDASBgNVBAMMC1BTIDEyMzRBQkNEMIGfMA0GCSqGSIb3DQEBAQUAA4GNADCBiQKBgQDSPuvV3VlJJqSXLHUgpbXYC/KWkkhbgvvGdE+S3Sp96POqkoEiRR2GSluQn5zwRmSTREvK+myBqKOTSA4sEFv6iMhwDppKFTAAQkkV/4iQ15J75JAjjuBDAgCf2RyRgW6U1zVYsKVm3xxeX6x7/HEQnEQ3X90GZjH1UYAktECdwQIDAQABMA0GCSqGSIb3DQEBCwUAA4GBAJnCy0AaOuMo2F4FCirJRm7/oYSOUaibF/4DzSRl51ky9waeuaUhVhh0jddIiL2eUhOwog4bY1qCGVannVo8mwCd2HJeL8H03RRIGDHjDb/xJ3+YrZEtuJQOYMpa21akro8Hm8Lem2Z90J46FdtTFC6H/5dGOE86Vqk72Htr/ERY"
    Private Const CertificatValide As String = "MIIBkzCB/QICCgEwDQYJKoZIhvcNAQELBQAwEjEQMA4GA1UEAwwHQ0EgVGVzdDAeFw0yNjEyMTQyMDM5MzVaFw0zNjEyMTEyMDM5MzVaMBIxEDAOBgNVBAMMB1BTIDBBMDEwgZ8wDQYJKoZIhvcNAQEBBQADgY0AMIGJAoGBAL/l8IfPOEXpuKqh/MCzcIotaPyO9sq3ImDaHjMASH2pQTg0ipbQOFnZEHuD2mxjv3/Bq2l5aoNKvfdX42IEEkxKXhUR7UpTvuA6s4VRvOPN71ushV6IuPcy3N7Ll4bzLikYLiVLqxNYixYG2Qe2OcDZVGk3pacE8dcwnHb4TN4fAgMBAAEwDQYJKoZIhvcNAQELBQADgYEAAYrDm1Q03xGnpU6ypsiP5cSjmsxradmNoOdwTQEsBANypSySu76GxobQq53L9n6fPcKmpwZaKMIzHZ2OFszLxKTDsufuRhst+gYvXc822+i4lq65l8ztGRUvc5uET3rNdw8kqTC2HUBhl0er0CVlACkka84rHbPCgo8THEdBcus="
    ''' <summary>
    ''' The revocation list is kept in the same Base64 form and is decoded once, then passed as raw
    ''' bytes to both checks below.
    ''' </summary>
    Private Const Liste As String = "MIIBAjBtAgEBMA0GCSqGSIb3DQEBCwUAMBIxEDAOBgNVBAMMB0NBIFRlc3QXDTI2MTIxNDIwMzkzNVoXDTM2MTIxMTIwMzkzNVowFzAVAgQSNKvNFw0yNjEyMTQyMDM5MzVaoA4wDDAKBgNVHRQEAwIBATANBgkqhkiG9w0BAQsFAAOBgQAkPM+WLWz/5ii8V5wuAplw/rwvGQZdGD7CaeSxI46khqGHZa5cv57ShCvIHSRAVDJAgtgvK52N2rVUPdGdmF7LUO4FSlI6LWBcdr1csJ8FJ89GyfZdfeqBI6SDwMwGnaRZioFmr29SdnfBShDcohf+PPSKDRdyJukGt0fTSXGeyg=="

    <Fact>
    Public Sub Certificat_RevoqueSeulementSiSaSerieEstDansLaListe()
        ' The same list bytes serve both asserts, so the only input that differs between them is
        ' the certificate passed.
        Dim crl As Byte() = Convert.FromBase64String(Liste)
        ' A True here and a False on the next line together show that the answer depends on the
        ' certificate checked, and not merely on the list being read without error.
        Assert.True(CertificateUtil.IsCertificateInCrl(New X509Certificate2(Convert.FromBase64String(CertificatRevoque)), crl))
        Assert.False(CertificateUtil.IsCertificateInCrl(New X509Certificate2(Convert.FromBase64String(CertificatValide)), crl))
    End Sub

End Class
