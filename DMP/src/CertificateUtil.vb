' Provides X.509 certificate helpers built on the .NET certificate store, LDAP and CryptoAPI. One
' helper picks a currently valid certificate from the current user's store by subject name, and
' another reads one attribute value from an LDAP entry. ExportToPEM and ImportFromPEM write and
' read a single-certificate PEM file in the same layout. The public CRL check parses an encoded
' CRL natively and passes its CRL_INFO to a private overload that walks the revoked serial
' numbers, so the native context must stay alive until that walk returns.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.DirectoryServices.Protocols
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Public Module CertificateUtil

    ''' <summary>
    ''' Searches the CurrentUser store only, and returns the first certificate that is valid at the
    ''' current local time and whose subject matches certName, or Nothing when none does.
    ''' </summary>
    Public Function GetCertificateFromStore(ByVal storeName As StoreName, ByVal certName As String) As X509Certificate2
        Dim store As New X509Store(storeName, StoreLocation.CurrentUser)

        Try
            store.Open(OpenFlags.ReadOnly)

            Dim certs As X509Certificate2Collection = store.Certificates
            ' Passing False as validOnly keeps certificates whose chain does not build, so only
            ' the validity period filters here; a certificate that expired yesterday is dropped
            ' even if its subject matches.
            Dim validCerts As X509Certificate2Collection = certs.Find(X509FindType.FindByTimeValid, DateTime.Now(), False)
            ' FindBySubjectName matches substrings, so "Cabinet" also selects "CN=Cabinet Nord";
            ' when several match, the order of the collection decides which one is at index 0.
            Dim selectedCerts As X509Certificate2Collection = validCerts.Find(X509FindType.FindBySubjectName, certName, False)

            If selectedCerts.Count = 0 Then
                Return Nothing
            Else
                Return selectedCerts(0)
            End If
        Finally
            ' Closing in Finally releases the store on both the Return Nothing path and the normal
            ' path.
            store.Close()
        End Try
    End Function


    ''' <summary>
    ''' Binds anonymously over LDAP v3 to the server in annuaire and reads only the entry whose DN
    ''' is chaineDeRecherche (base scope, any object class). Returns the first value of the first
    ''' attribute found in the first entry, or Nothing when there is none or when any exception
    ''' occurs, because the empty Catch falls through to the final Return.
    ''' </summary>
    Public Function getDataLDAP(chaineDeRecherche As String, attribute As String, annuaire As String) As Byte()

        Dim connection As LdapConnection = New LdapConnection(New LdapDirectoryIdentifier(annuaire))
        Try
            connection.AuthType = AuthType.Anonymous
            connection.SessionOptions.ProtocolVersion = 3
            Dim attributes(1) As String
            attributes(0) = attribute
            Dim request As SearchRequest = New SearchRequest(chaineDeRecherche, "(ObjectClass=*)", SearchScope.Base, attributes)
            Dim response As SearchResponse = connection.SendRequest(request)

            ' --retourne les rbésultats

            For Each entry As SearchResultEntry In response.Entries

                For Each De As DictionaryEntry In entry.Attributes

                    Dim directoryAttribute As DirectoryAttribute = De.Value
                    ' Returning from inside the loops still runs the Finally, so the connection is
                    ' disposed on every path.
                    Return directoryAttribute.Item(0)

                Next
            Next

        Catch ex As Exception
        Finally
            connection.Dispose()
        End Try

        Return Nothing

    End Function


    ''' <summary>
    ''' Writes the DER bytes of cert as Base64 between BEGIN and END CERTIFICATE lines, wrapped
    ''' every 76 characters by InsertLineBreaks, which is the layout ImportFromPEM reads back.
    ''' </summary>
    Public Sub ExportToPEM(cert As X509Certificate2, path As String)
        Dim builder As StringBuilder = New StringBuilder()
        builder.AppendLine("-----BEGIN CERTIFICATE-----")
        builder.AppendLine(Convert.ToBase64String(cert.Export(X509ContentType.Cert), Base64FormattingOptions.InsertLineBreaks))
        builder.AppendLine("-----END CERTIFICATE-----")
        Dim pem = builder.ToString()

        ' StreamWriter(path) creates the file or overwrites an existing one.
        Dim sw As StreamWriter = New StreamWriter(path)
        sw.Write(pem)
        sw.Close()

    End Sub


    ''' <summary>
    ''' Returns Nothing when either marker is missing. The BEGIN marker must start the file and be
    ''' followed by one line-break character, and the END marker must be the last non-blank text.
    ''' </summary>
    Public Function ImportFromPEM(path As String) As X509Certificate2
        Dim cert As X509Certificate2 = Nothing

        ' read the existing PEM file
        Dim fs As FileStream = File.Open(path, FileMode.Open)
        Try

        Dim bytes = StreamUtil.getBytesFromStream(fs)

        Dim base64 As String = Encoding.ASCII.GetString(bytes)

        If base64.Contains("-----BEGIN CERTIFICATE-----") And base64.Contains("-----END CERTIFICATE-----") Then
            ' The header is 27 characters, so 28 are cut: the marker and the line break after it.
            ' With CRLF endings the remaining CR is whitespace, which FromBase64String ignores.
            base64 = base64.Remove(0, "-----BEGIN CERTIFICATE-----".Length + 1)
            base64 = base64.TrimEnd()
            ' After TrimEnd the text ends with the 25-character footer, and this removes it
            ' together with the single character before it, such as the newline AppendLine writes
            ' before the END line.
            base64 = base64.Remove(base64.Length - "-----END CERTIFICATE-----".Length - 1, "-----END CERTIFICATE-----".Length + 1)

            Dim x509Bytes As Byte() = Convert.FromBase64String(base64)

            If (x509Bytes IsNot Nothing) Then
                cert = New X509Certificate2(x509Bytes)
            End If
        End If

        Finally
            fs.Close()
        End Try

        Return cert
    End Function


    ''' <summary>
    ''' Returns True when the serial number of cert is listed in the encoded CRL held by rgRawCrl.
    ''' If CryptQueryObject fails, a Win32Exception carrying the last Win32 error is thrown.
    ''' </summary>
    Public Function IsCertificateInCrl(cert As X509Certificate2, ByRef rgRawCrl As Byte()) As Boolean
        Dim pCertCtx As IntPtr = IntPtr.Zero
        Dim pCombinedContext As IntPtr = IntPtr.Zero

        Dim blob As GCHandle = New GCHandle()
        Dim pBlob As GCHandle = New GCHandle()

        Try
            ' marshal the byte array that represents our CRL into the appropriate unmanaged CRYPTOAPI_BLOB structure
            blob = GCHandle.Alloc(rgRawCrl, GCHandleType.Pinned)
            Dim stBlob As CryptoApi.CRYPTOAPI_BLOB
            stBlob.cbData = rgRawCrl.Length
            stBlob.pbData = blob.AddrOfPinnedObject()

            ' marshal our structure into unmanaged blob that is passed to CryptQueryObject
            pBlob = GCHandle.Alloc(stBlob, GCHandleType.Pinned)

            ' extract the CRL from the binary
            If Not CryptoApi.CryptQueryObject(2, pBlob.AddrOfPinnedObject(), 8, 2, 0, IntPtr.Zero, IntPtr.Zero, IntPtr.Zero, pCertCtx, IntPtr.Zero, pCombinedContext) Then
                ' handle errors
                Throw New Win32Exception(Marshal.GetLastWin32Error())
            End If

            ' PtrToStructure copies the structures, but their pointers (pCrlInfo, rgCRLEntry)
            ' still point into the native CRL context, so the entry walk must finish before
            ' CertFreeCRLContext runs in the Finally.
            Dim stCtx As CryptoApi.CRL_CONTEXT = DirectCast(Marshal.PtrToStructure(pCombinedContext, GetType(CryptoApi.CRL_CONTEXT)), CryptoApi.CRL_CONTEXT)
            Dim stCrlInfo As CryptoApi.CRL_INFO = DirectCast(Marshal.PtrToStructure(stCtx.pCrlInfo, GetType(CryptoApi.CRL_INFO)), CryptoApi.CRL_INFO)

            If IsCertificateInCrl(cert, stCrlInfo) Then
                Return True
            End If
        Finally
            ' make sure all allocated resources are freed

            If blob.IsAllocated Then
                blob.Free()
            End If

            If pBlob.IsAllocated Then
                pBlob.Free()
            End If

            ' The context is freed only when the native call set it, so the Finally also works
            ' when CryptQueryObject fails.
            If Not pCombinedContext.Equals(IntPtr.Zero) Then
                CryptoApi.CertFreeCRLContext(pCombinedContext)
            End If
        End Try

        Return False
    End Function


    ''' <summary>
    ''' Walks the cCRLEntry entries of the native rgCRLEntry array, moving the pointer forward by
    ''' the marshalled size of CRL_ENTRY each time, and compares each revoked serial number with
    ''' cert.SerialNumber.
    ''' </summary>
    Private Function IsCertificateInCrl(cert As X509Certificate2, stCrlInfo As CryptoApi.CRL_INFO) As Boolean
        Dim idx As Integer

        ' pointer to the current CRL entry
        Dim pCurEntry As IntPtr = stCrlInfo.rgCRLEntry

        ' retrieve revoked serial numbers
        For idx = 0 To stCrlInfo.cCRLEntry - 1
            Dim serialNumber As String = String.Empty

            Dim stCrlEntry As CryptoApi.CRL_ENTRY = DirectCast(Marshal.PtrToStructure(pCurEntry, GetType(CryptoApi.CRL_ENTRY)), CryptoApi.CRL_ENTRY)
            Dim pSerialNumber As IntPtr = stCrlEntry.SerialNumber.pbData

            Dim idx2 As Integer

            ' Each byte is prepended, so the last byte in memory comes first: bytes 0A then 01
            ' give "0A" and then "010A", the big-endian hex form that
            ' X509Certificate2.SerialNumber uses.
            For idx2 = 0 To stCrlEntry.SerialNumber.cbData - 1
                ' PadLeft keeps two digits per byte, so 5 becomes "05" and not "5", which keeps
                ' byte boundaries aligned with the certificate's serial.
                serialNumber = Marshal.ReadByte(pSerialNumber).ToString("X").PadLeft(2, "0"c) & serialNumber
                pSerialNumber += Marshal.SizeOf(GetType(System.Byte))
            Next

            ' do our serial numbers match? if so, the certificate is currently revoked
            If cert.SerialNumber = serialNumber Then
                Return True
            End If

            pCurEntry += Marshal.SizeOf(GetType(CryptoApi.CRL_ENTRY))
        Next

        ' if we get here, current certificate isn't revoked
        Return False
    End Function

    Private Function verifier_signature_loi(ByRef controle_signature As Byte(), ByRef controle_certificat As Byte()) As Boolean
        Dim Certificat As New X509Certificate2(controle_certificat)
        Dim datefin As String = Certificat.GetExpirationDateString
        Dim datedebut As String = Certificat.GetEffectiveDateString
        Dim dtfin As DateTime
        Dim dtdebut As DateTime
        dtfin = datefin
        dtdebut = datedebut

        Dim sujet As String = ""
        Dim Suj As String = Certificat.Subject
        Dim SubjectParts As String() = Suj.Split(",")
        For Each s As String In SubjectParts
            Dim keyValuePair As String() = Trim(s).Split("=")
            If keyValuePair.Length = 2 Then
                Select Case keyValuePair(0)
                    Case "CN"
                        sujet = keyValuePair(1)
                        Exit For
                End Select
            End If
        Next

    End Function

End Module
