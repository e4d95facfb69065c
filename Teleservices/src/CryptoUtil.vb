Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Encryption helpers: CMS (S/MIME) enveloping of a mail attachment for a recipient's
''' certificate, and AES decryption of data protected by a password. A password-protected blob is
''' laid out as salt (16 bytes), IV (16 bytes), then the AES-256-CBC cipher text; the key comes
''' from the password and the salt (PBKDF2, 10000 rounds).
''' </summary>
Public Module CryptoUtil

    ''' <summary>
    ''' data enveloped (CMS, AES-256) for the certificate held in the PEM file cheminPem.
    ''' </summary>
    Public Function encryptDataOpenSSL(ByVal data As Byte(), ByVal cheminPem As String) As Byte()
        Dim cert As X509Certificate2 = CertificateUtil.ImportFromPEM(cheminPem)
        Dim env As New EnvelopedCms(New ContentInfo(data), New AlgorithmIdentifier(New Oid("2.16.840.1.101.3.4.1.42")))
        env.Encrypt(New CmsRecipient(SubjectIdentifierType.IssuerAndSerialNumber, cert))
        Return env.Encode()
    End Function

    Public Function DecryptDataFromPassword_Aes(ByVal data As Byte(), ByVal motDePasse As String) As Byte()
        If data Is Nothing OrElse data.Length < 33 Then Throw New CryptographicException("Données chiffrées trop courtes")
        Dim sel(15) As Byte
        Dim iv(15) As Byte
        Array.Copy(data, 0, sel, 0, 16)
        Array.Copy(data, 16, iv, 0, 16)
        Using derive As New Rfc2898DeriveBytes(motDePasse, sel, 10000)
            Using aes As Aes = Aes.Create()
                aes.Key = derive.GetBytes(32)
                aes.IV = iv
                aes.Mode = CipherMode.CBC
                aes.Padding = PaddingMode.PKCS7
                Using dec As ICryptoTransform = aes.CreateDecryptor()
                    Return dec.TransformFinalBlock(data, 32, data.Length - 32)
                End Using
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Encrypts data with the password, in the layout DecryptDataFromPassword_Aes reads.
    ''' </summary>
    Public Function EncryptDataFromPassword_Aes(ByVal data As Byte(), ByVal motDePasse As String) As Byte()
        Dim sel(15) As Byte
        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            rng.GetBytes(sel)
        End Using
        Using derive As New Rfc2898DeriveBytes(motDePasse, sel, 10000)
            Using aes As Aes = Aes.Create()
                aes.Key = derive.GetBytes(32)
                aes.GenerateIV()
                aes.Mode = CipherMode.CBC
                aes.Padding = PaddingMode.PKCS7
                Using enc As ICryptoTransform = aes.CreateEncryptor()
                    Dim chiffre As Byte() = enc.TransformFinalBlock(data, 0, data.Length)
                    Using ms As New MemoryStream()
                        ms.Write(sel, 0, 16)
                        ms.Write(aes.IV, 0, 16)
                        ms.Write(chiffre, 0, chiffre.Length)
                        Return ms.ToArray()
                    End Using
                End Using
            End Using
        End Using
    End Function

End Module
