Imports System.Runtime.InteropServices

''' <summary>
''' The crypt32 calls CertificateUtil makes to read a certificate revocation list, done in managed
''' code: CryptQueryObject decodes a DER CRL held in a CRYPTOAPI_BLOB and hands back a CRL_CONTEXT
''' laid out in unmanaged memory as crypt32 lays it out (serial numbers least significant byte
''' first); CertFreeCRLContext frees it.
''' </summary>
Public Module CryptoApi

    ''' <summary>
    ''' Sequential layout keeps the fields in declared order so that Marshal.StructureToPtr and
    ''' PtrToStructure place them where crypt32-style readers expect them; the other structures rely
    ''' on the same rule.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure CRYPTOAPI_BLOB
        Public cbData As Integer
        Public pbData As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure CRYPT_ALGORITHM_IDENTIFIER
        Public pszObjId As IntPtr
        Public Parameters As CRYPTOAPI_BLOB
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure CRL_ENTRY
        Public SerialNumber As CRYPTOAPI_BLOB
        Public RevocationDate As Long
        Public cExtension As Integer
        Public rgExtension As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure CRL_INFO
        Public dwVersion As Integer
        Public SignatureAlgorithm As CRYPT_ALGORITHM_IDENTIFIER
        Public Issuer As CRYPTOAPI_BLOB
        Public ThisUpdate As Long
        Public NextUpdate As Long
        Public cCRLEntry As Integer
        Public rgCRLEntry As IntPtr
        Public cExtension As Integer
        Public rgExtension As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure CRL_CONTEXT
        Public dwCertEncodingType As Integer
        Public pbCrlEncoded As IntPtr
        Public cbCrlEncoded As Integer
        Public pCrlInfo As IntPtr
        Public hCertStore As IntPtr
    End Structure

    ''' <summary>Blocks of unmanaged memory that belong to each context handed out.</summary>
    Private ReadOnly allocations As New Dictionary(Of IntPtr, List(Of IntPtr))

    ''' <summary>
    ''' Decodes the CRL whose bytes the CRYPTOAPI_BLOB at pvObject points to. ppvContext receives
    ''' the CRL_CONTEXT. False (and ppvContext zero) when the bytes are not a DER CRL.
    ''' </summary>
    Public Function CryptQueryObject(ByVal dwObjectType As Integer, ByVal pvObject As IntPtr, ByVal dwExpectedContentTypeFlags As Integer,
                                     ByVal dwExpectedFormatTypeFlags As Integer, ByVal dwFlags As Integer, ByVal pdwMsgAndCertEncodingType As IntPtr,
                                     ByVal pdwContentType As IntPtr, ByVal pdwFormatType As IntPtr, ByRef phCertStore As IntPtr,
                                     ByVal phMsg As IntPtr, ByRef ppvContext As IntPtr) As Boolean
        ' Set before anything else, so every failure path, including exceptions caught below,
        ' leaves the caller with a zero context.
        ppvContext = IntPtr.Zero
        Try
            Dim blob As CRYPTOAPI_BLOB = DirectCast(Marshal.PtrToStructure(pvObject, GetType(CRYPTOAPI_BLOB)), CRYPTOAPI_BLOB)
            ' An empty blob gives an empty array, and the first tag check then throws out of
            ' range, which the Catch turns into False.
            Dim der(blob.cbData - 1) As Byte
            Marshal.Copy(blob.pbData, der, 0, blob.cbData)

            ' CertificateList ::= SEQUENCE { tbsCertList SEQUENCE {...}, signatureAlgorithm, signature }
            Dim pos As Integer = 0
            ' A malformed header or a wrong tag makes lireEntete throw FormatException, which ends
            ' in the Catch below; finTbs bounds the optional fields read later.
            Dim finListe As Integer = lireEntete(der, pos, &H30)
            Dim finTbs As Integer = lireEntete(der, pos, &H30)
            Dim version As Integer = 0
            ' The version INTEGER is optional, so it is read only when an INTEGER tag comes first;
            ' its last content byte is kept, e.g. 02 01 01 gives version 1.
            If der(pos) = &H2 Then
                Dim finVersion As Integer = lireEntete(der, pos, &H2)
                version = der(finVersion - 1)
                pos = finVersion
            End If
            ' lireEntete returns the end of the element, so assigning it to pos skips the
            ' algorithm identifier whole.
            pos = lireEntete(der, pos, &H30)            ' signature AlgorithmIdentifier
            Dim debutIssuer As Integer = pos
            pos = lireEntete(der, pos, &H30)            ' issuer Name
            ' debutIssuer sits before the tag, so the copy holds the complete encoded Name, tag
            ' and length included.
            Dim issuer(pos - debutIssuer - 1) As Byte
            Array.Copy(der, debutIssuer, issuer, 0, issuer.Length)
            Dim thisUpdate As Long = lireTemps(der, pos)
            Dim nextUpdate As Long = 0
            ' nextUpdate is optional and stays 0 unless a time tag follows inside the to-be-signed
            ' part.
            If pos < finTbs AndAlso (der(pos) = &H17 OrElse der(pos) = &H18) Then nextUpdate = lireTemps(der, pos)

            Dim series As New List(Of Byte())
            Dim dates As New List(Of Long)
            ' The revoked list is optional; anything else at this point, such as tagged
            ' extensions, leaves both lists empty.
            If pos < finTbs AndAlso der(pos) = &H30 Then
                Dim finRevoques As Integer = lireEntete(der, pos, &H30)
                While pos < finRevoques
                    ' Each entry is a SEQUENCE of serial INTEGER, revocation time and optional
                    ' extensions; jumping to finEntree at the end skips those extensions.
                    Dim finEntree As Integer = lireEntete(der, pos, &H30)
                    Dim finSerie As Integer = lireEntete(der, pos, &H2)
                    Dim serie(finSerie - pos - 1) As Byte
                    Array.Copy(der, pos, serie, 0, serie.Length)
                    ' DER stores the serial most significant byte first, so reversing gives the
                    ' least-significant-first order, e.g. content 01 F4 becomes F4 01; a leading
                    ' zero byte is kept and ends up last.
                    Array.Reverse(serie)
                    series.Add(serie)
                    pos = finSerie
                    dates.Add(lireTemps(der, pos))
                    pos = finEntree
                End While
            End If

            ' Every block allocated for this context goes into blocs, which is later stored under
            ' the context pointer so that CertFreeCRLContext can release them together.
            Dim blocs As New List(Of IntPtr)
            Dim pEncode As IntPtr = copier(der, blocs)
            Dim pIssuer As IntPtr = copier(issuer, blocs)
            Dim tailleEntree As Integer = Marshal.SizeOf(GetType(CRL_ENTRY))
            Dim pEntrees As IntPtr = IntPtr.Zero
            If series.Count > 0 Then
                ' One contiguous block holds all entries at fixed strides of tailleEntree, so
                ' cCRLEntry and rgCRLEntry describe an array; with no entries rgCRLEntry stays
                ' zero.
                pEntrees = Marshal.AllocHGlobal(tailleEntree * series.Count)
                blocs.Add(pEntrees)
                For i As Integer = 0 To series.Count - 1
                    Dim e As New CRL_ENTRY
                    e.SerialNumber.cbData = series(i).Length
                    e.SerialNumber.pbData = copier(series(i), blocs)
                    e.RevocationDate = dates(i)
                    ' False because the target memory was just allocated and holds no structure to
                    ' release first.
                    Marshal.StructureToPtr(e, pEntrees + i * tailleEntree, False)
                Next
            End If
            Dim info As New CRL_INFO
            info.dwVersion = version
            info.Issuer.cbData = issuer.Length
            info.Issuer.pbData = pIssuer
            info.ThisUpdate = thisUpdate
            info.NextUpdate = nextUpdate
            info.cCRLEntry = series.Count
            info.rgCRLEntry = pEntrees
            Dim pInfo As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(CRL_INFO)))
            blocs.Add(pInfo)
            Marshal.StructureToPtr(info, pInfo, False)
            Dim ctx As New CRL_CONTEXT
            ctx.dwCertEncodingType = 1
            ctx.pbCrlEncoded = pEncode
            ctx.cbCrlEncoded = der.Length
            ctx.pCrlInfo = pInfo
            ' The context block is kept out of blocs because its pointer is the dictionary key,
            ' and it is freed on its own after the blocks.
            Dim pCtx As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(GetType(CRL_CONTEXT)))
            Marshal.StructureToPtr(ctx, pCtx, False)
            SyncLock allocations
                allocations(pCtx) = blocs
            End SyncLock
            ppvContext = pCtx
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function CertFreeCRLContext(ByVal pCrlContext As IntPtr) As Boolean
        Dim blocs As List(Of IntPtr) = Nothing
        SyncLock allocations
            ' An unknown pointer, or one already freed, returns False without touching memory, so
            ' a second call for the same context frees nothing twice.
            If Not allocations.TryGetValue(pCrlContext, blocs) Then Return False
            allocations.Remove(pCrlContext)
        End SyncLock
        For Each p As IntPtr In blocs
            Marshal.FreeHGlobal(p)
        Next
        Marshal.FreeHGlobal(pCrlContext)
        Return True
    End Function

    Private Function copier(ByVal octets As Byte(), ByVal blocs As List(Of IntPtr)) As IntPtr
        ' At least one byte is allocated, so even an empty array gets its own pointer that
        ' FreeHGlobal can release.
        Dim p As IntPtr = Marshal.AllocHGlobal(Math.Max(octets.Length, 1))
        Marshal.Copy(octets, 0, p, octets.Length)
        blocs.Add(p)
        Return p
    End Function

    ''' <summary>
    ''' Reads the tag and length at pos (the tag must be attendu); pos moves to the content and
    ''' the end of the element is returned.
    ''' </summary>
    Private Function lireEntete(ByVal der As Byte(), ByRef pos As Integer, ByVal attendu As Byte) As Integer
        ' The tag is a single byte; a mismatch throws, and that exception is how CryptQueryObject
        ' rejects bad input.
        If der(pos) <> attendu Then Throw New FormatException("DER")
        pos += 1
        Dim longueur As Integer = der(pos)
        pos += 1
        ' In long form the low seven bits give the number of length bytes: 30 82 01 2C at pos 0
        ' leaves pos at 4 with length 300 and returns 304; short form 02 01 01 returns 3.
        If (longueur And &H80) <> 0 Then
            Dim n As Integer = longueur And &H7F
            longueur = 0
            For i As Integer = 1 To n
                longueur = (longueur << 8) Or der(pos)
                pos += 1
            Next
        End If
        Return pos + longueur
    End Function

    ''' <summary>
    ''' Reads a UTCTime or GeneralizedTime at pos as a FILETIME.
    ''' </summary>
    Private Function lireTemps(ByVal der As Byte(), ByRef pos As Integer) As Long
        Dim tag As Byte = der(pos)
        ' The expected tag is taken from the data itself, so this header read never fails on the
        ' tag.
        Dim fin As Integer = lireEntete(der, pos, tag)
        Dim texte As String = Text.Encoding.ASCII.GetString(der, pos, fin - pos).TrimEnd("Z"c)
        pos = fin
        ' Tag 17 hex is UTCTime with a two-digit year; any other tag is read as GeneralizedTime
        ' with four digits, after the trailing Z has been removed.
        Dim format As String = If(tag = &H17, "yyMMddHHmmss", "yyyyMMddHHmmss")
        Dim d As Date
        ' Times that do not match the format exactly, such as ones with fractional seconds or an
        ' offset, give 0 rather than an exception.
        If Date.TryParseExact(texte, format, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AssumeUniversal Or Globalization.DateTimeStyles.AdjustToUniversal, d) Then
            Return d.ToFileTimeUtc()
        End If
        Return 0
    End Function

End Module
