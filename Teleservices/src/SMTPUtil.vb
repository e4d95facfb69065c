Option Compare Text

Imports System.Net.Mail
Imports System.Net.Security
Imports System.Net
Imports System.ComponentModel
Imports TLSi_AssertionLibrary2
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Services
Imports System.IO
Imports System.IO.Compression
Imports DMPLibrary.AuthentificationUtil

''' <summary>
''' The Winsock declarations below are Ws2_32.dll entry points; WSAStartup fills a WSADATA passed by
''' reference, and WSACleanup takes no argument.
''' </summary>
Public Module SMTPUtil

#Region "pour interop"
    Public Declare Function WSAStartup Lib "Ws2_32.dll" (ByVal wVersionRequested As Long, ByRef data As WSADATA) As Long
    Public Declare Function WSACleanup Lib "Ws2_32.dll" () As Long

    Public Structure WSADATA
        Public wVersion As Integer
        Public wHighVersion As Integer
        ''' <summary>
        ''' The two fixed-length string fields take their sizes from WSA_DescriptionSize and
        ''' WSA_SysStatusSize, 256 characters each.
        ''' </summary>
        <VBFixedString(WSA_DescriptionSize)> Public szDescription As String
        <VBFixedString(WSA_SysStatusSize)> Public szSystemStatus As String
        Public iMaxSockets As Integer
        Public iMaxUdpDg As Integer
        Public lpVendorInfo As Long
    End Structure

    Const WSA_DescriptionSize As Integer = 256
    Const WSA_SysStatusSize As Integer = 256
#End Region

    Private adresseOrigine As String
    ''' <summary>
    ''' Sender address. initialiserClientSMTP sets it and envoyerSMTP reads it; envoyerSMTP refuses
    ''' to send while it is empty.
    ''' </summary>
    Private adresseExpediteur As String

    ''' <summary>
    ''' SendCompletedCallback sets this to True whatever the outcome. It marks that an asynchronous
    ''' send finished, not that it succeeded.
    ''' </summary>
    Private mailSent As Boolean = False
    ''' <summary>
    ''' One SmtpClient is shared by the whole module. initialiserClientSMTP replaces it, while
    ''' envoyerSMTP and ValidateServerCertificate read it, so it must be initialised before the
    ''' first send.
    ''' </summary>
    Private client As SmtpClient = Nothing
    Public idFact As String = ""

    ''' <summary>
    ''' Completion handler for an asynchronous send. The UserState is read back as a string token
    ''' for the log lines. A cancelled send with no error logs both the cancellation and "Message
    ''' sent.", and mailSent is raised on every path.
    ''' </summary>
    Private Sub SendCompletedCallback(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Get the unique identifier for this asynchronous operation.
        Dim token As String = CStr(e.UserState)

        If e.Cancelled Then

            Console.WriteLine("[{0}] Send canceled.", token)
        End If
        If e.Error IsNot Nothing Then

            Console.WriteLine("[{0}] {1}", token, e.Error.ToString())
        Else
            Console.WriteLine("Message sent.")
        End If
        mailSent = True
    End Sub

    ''' <summary>
    ''' Same as CompressZLIB_FisiSV32_data_nom, with an empty entry name.
    ''' </summary>
    Public Function CompressZLIB_FisiSV32_data(data() As Byte) As Byte()
        Return CompressZLIB_FisiSV32_data_nom(data, "")
    End Function

    Public Function CompressZLIB_FisiSV32_data_nom(ByVal data() As Byte, nom As String) As Byte()
        Dim longueur_sortie As Integer
        Dim sortie() As Byte
        Dim premierBuffer() As Byte
        Dim longueurBuffer As Integer

        ' The output buffer is sized at 110% of the input plus 50 bytes, assigned to an Integer so
        ' VB rounds it. For 1000 input bytes this gives 1150, and ReDim on 1150 then allocates
        ' 1151 bytes.
        longueurBuffer = data.Length * 1.1 + 50
        ReDim premierBuffer(longueurBuffer)
        ' longueur_sortie starts at the buffer capacity before the library call.
        longueur_sortie = longueurBuffer

        TLSi_AssertionLibrary2.ZLib.FISISV_ZLIB_Compresser_buffer_GZIP_Name(premierBuffer, longueur_sortie, data, data.Length, nom)
        ' The buffer is cut to longueur_sortie bytes. Whatever length the library call leaves in
        ' that variable is therefore the length returned, and the spare capacity of the estimate
        ' is dropped.
        ReDim Preserve premierBuffer(longueur_sortie - 1)
        sortie = premierBuffer
        Return sortie
    End Function

    ''' <summary>
    ''' GZip is done in memory with GZipStream. The inner Using must close the gzip stream before
    ''' ToArray so that its final block and trailer reach compressedStream. If anything throws, the
    ''' empty Catch makes the function return Nothing.
    ''' </summary>
    Public Function Compress(ByVal data() As Byte) As Byte()
        Dim compressedBytes() As Byte = Nothing
        Try

            Using compressedStream As New MemoryStream()
                Using zipStream As New GZipStream(compressedStream, CompressionMode.Compress)
                    zipStream.Write(data, 0, data.Length)
                End Using
                compressedBytes = compressedStream.ToArray()
            End Using
        Catch ex As Exception

        End Try
        Return compressedBytes
    End Function

    ''' <summary>
    ''' Returns True when the file type ends in "/Z" or "/ZK". Option Compare Text makes the match
    ''' case-insensitive, so "B2/zk" counts, while "B2/ZX" fails both tests.
    ''' </summary>
    Private Function leFichierEstIlCompresse(ByVal typeFichier As String) As Boolean
        If Right(typeFichier, 2) = "/Z" Or Right(typeFichier, 3) = "/ZK" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Both results come back through the ByRef pcode and iniFile; callers then read their SMTP
    ''' keys from that section of that file.
    ''' </summary>
    Public Sub retrieveConnectionIniInfos(ByRef pcode As String, ByRef iniFile As String, codeps As String, cleps As String)
        ' objectif
        ' retourne l'ini file et le bloc du fichier ini qui contiennent des informations sur le mode de con
        ' nexion de l'accordeur pour la télétransmission
        Dim pcodeTemp As String

        ' note : c'est possible d'avoir plusieurs ACcordeurs avec started 1
        ' par contre un seul accordeur a la fois sur un poste

        ' determine le bon fichier ini a utiliser en fonction du type de poste

        pcodeTemp = ""
        ' iprotocole 1 uses rss.ini, and 2 and 3 use fisisv32ini, with 3 also prefixing the
        ' section with WS_. Any other value leaves iniFile as the caller passed it and adds no
        ' prefix.
        If iprotocole = 1 Then
            iniFile = "rss.ini"
        ElseIf iprotocole = 2 Then
            iniFile = fisisv32ini
        ElseIf iprotocole = 3 Then

            pcodeTemp = "WS_" 'on ajoute le préfixe WS_ dans le bloc du fichier ini 
            iniFile = fisisv32ini
        End If


        ' The section name is the prefix, a literal 0, the code and the key. For codeps 1234567,
        ' cleps 8 and protocol 3 this gives WS_012345678.
        pcode = pcodeTemp & "0" & codeps & cleps


        'Si le mail n'est rempli que dans le bloc TOUTPRATICIEN
        ' alors la connection SMTP est fait depuis ce bloc & pas le bloc personnel

        Dim res As Integer
        Dim id_smtp As String = Space(255)
        Dim mail As String
        ' GetPrivateProfileString returns the count of characters copied, so Left with that count
        ' strips the space padding of id_smtp. A missing key yields 0 and an empty mail.
        res = GetPrivateProfileString(pcode, "mailAddr", "", id_smtp, 255, iniFile)
        mail = Left(id_smtp, res)

        ' If ToutPraticien has no mailAddr either, pcode stays the personal section.
        If mail.Length = 0 Then
            res = GetPrivateProfileString("ToutPraticien", "mailAddr", "", id_smtp, 255, iniFile)
            mail = Left(id_smtp, res)
            If mail.Length > 0 Then
                pcode = "ToutPraticien"
            End If
        End If

    End Sub


    ''' <summary>
    ''' Reads the SMTP settings of the current card entry situcps(situec) from the section that
    ''' retrieveConnectionIniInfos finds, then hands them to initialiserClientSMTP. Fields 8 and 9
    ''' of the entry are passed as the code and the key. The method returns without touching the
    ''' client when the entry has no fields.
    ''' </summary>
    Public Sub initialiserClientSMTPDeFISISV32_Ini()
        ' note : un client = une page = un seul accord possible

        ' activation du client SMTP
        If situcps(situec).Fields Is Nothing Then Exit Sub

        Dim res As Integer
        ' One buffer is reused for every string key. Each read is cut to its own returned length,
        ' so the tail of a longer earlier value never leaks into a shorter one.
        Dim id_smtp As String = Space(256)
        Dim pcode, iniFile As String
        pcode = ""
        iniFile = ""

        retrieveConnectionIniInfos(pcode, iniFile, situcps(situec).Fields(8), situcps(situec).Fields(9))


        ' on lit le serveur smtp
        Dim smtpServer As String
        Dim smtpServerPort As Integer
        res = GetPrivateProfileString(pcode, "SmtpServer", "", id_smtp, 255, iniFile)
        smtpServer = Left(id_smtp, res)
        ' The port defaults to 25 when Smtpport is missing.
        smtpServerPort = GetPrivateProfileInt(pcode, "Smtpport", 25, iniFile)
        Dim identifiantSMTP As NetworkCredential = Nothing
        Dim user As String
        Dim pass As String

        ' Credentials are built only when Smtplogin is 1. Otherwise identifiantSMTP stays Nothing
        ' and the client keeps its default credential handling.
        Dim loginSMTP As Integer = GetPrivateProfileInt(pcode, "Smtplogin", 0, iniFile)


        If loginSMTP = 1 Then
            res = GetPrivateProfileString(pcode, "Smtpuser", "", id_smtp, 255, iniFile)
            user = Left(id_smtp, res)
            res = GetPrivateProfileString(pcode, "Smtppassword", "", id_smtp, 255, iniFile)
            pass = Left(id_smtp, res)
            ' User and password are stored Base64-encoded in the ini and are decoded through
            ' accesPSC.Base64Decode before use.
            user = accesPSC.Base64Decode(user, False)
            pass = accesPSC.Base64Decode(pass, False)
            identifiantSMTP = New NetworkCredential(user, pass)
        End If

        ' on lit le mail smtp
        Dim mail As String
        ' Win32 profile key lookup is case-insensitive, so MailAddr here and mailAddr in
        ' retrieveConnectionIniInfos read the same key.
        res = GetPrivateProfileString(pcode, "MailAddr", "", id_smtp, 255, iniFile)
        mail = Left(id_smtp, res)

        Dim enableSMTPSSL As Integer
        ' Defaults to 0 and is turned into a Boolean through truesiun.
        enableSMTPSSL = GetPrivateProfileInt(pcode, "enableSMTPSSL", 0, iniFile)
        Dim enableSSL As Boolean = CType(truesiun(enableSMTPSSL), Boolean)

        initialiserClientSMTP(smtpServer, smtpServerPort, mail, identifiantSMTP, enableSSL)
    End Sub

    ''' <summary>
    ''' Builds a fresh SmtpClient and records the sender. Each call replaces the previous client,
    ''' which the retry in envoyerSMTP relies on to reopen a connection.
    ''' </summary>
    Public Sub initialiserClientSMTP(smtpServeur As String, smtpPort As Integer, adrExpediteur As String, ByVal identificationSMTP As NetworkCredential, ByVal enableSSL As Boolean)
        If enableSSL Then
            ' ServicePointManager's callback is process-wide. Once any SSL client is set up,
            ' ValidateServerCertificate judges every later TLS connection of the process, not only
            ' SMTP ones. With SSL off, any earlier callback is left in place.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate
        End If
        client = New SmtpClient(smtpServeur, smtpPort)
        adresseExpediteur = adrExpediteur
        client.EnableSsl = enableSSL

        ' Credentials are overridden only when given; a Nothing argument keeps the client's
        ' defaults.
        If identificationSMTP IsNot Nothing Then
            client.UseDefaultCredentials = False
            client.Credentials = identificationSMTP
        End If

        'Ajout du certificat client pour MSSante
        If adresseExpediteur.Contains("mssante.fr") Then
            ' String.Contains is ordinal and ignores Option Compare Text. Only a lowercase
            ' mssante.fr in the sender address adds the authentication certificate from
            ' AuthentificationUtil_instance.
            client.ClientCertificates.Add(DMPLibrary.AuthentificationUtil.AuthentificationUtil_instance.authCertificate)
        End If
    End Sub

    ''' <summary>
    ''' Checks the certificate against the billing CA's revocation list. A crl_facturation.crl file
    ''' beside the executable is used when present. Otherwise the list is fetched by LDAP and saved
    ''' to that file, so later calls read the file instead of the directory.
    ''' </summary>
    Public Function IsCertificateInCrl(cert As System.Security.Cryptography.X509Certificates.X509Certificate2) As Boolean
        Dim crlData As Byte() = Nothing
        Dim fs As FileStream = Nothing
        If File.Exists(My.Application.Info.DirectoryPath & "\crl_facturation.crl") Then
            fs = File.Open(My.Application.Info.DirectoryPath & "\crl_facturation.crl", FileMode.Open)
            crlData = StreamUtil.GetBytesFromStream(fs)
        Else
            ' The test CA entry is used when encoursagrement is 1 or carte_de_test is set, and the
            ' production entry otherwise; getCertificate applies the same rule to its DN.
            If encoursagrement = 1 Or carte_de_test Then
                crlData = CertificateUtil.getDataLDAP("cn=AC-FACTURATION-TEST,ou=AC-FACTURATION-TEST,ou=AC-SESAM-VITALE-TEST-2034,o=sesam-vitale,c=fr", "certificateRevocationList", "annuaire.sesam-vitale.fr")
            Else
                crlData = CertificateUtil.getDataLDAP("cn=AC-FACTURATION,ou=AC-FACTURATION,ou=AC-SESAM-VITALE-2034,o=sesam-vitale,c=fr", "certificateRevocationList", "annuaire.sesam-vitale.fr")
            End If
            ' Only data actually returned is cached. A lookup that gives Nothing leaves no file,
            ' so the next call queries LDAP again.
            If crlData IsNot Nothing Then
                StreamUtil.ExporterDataDansFichier(crlData, My.Application.Info.DirectoryPath & "\crl_facturation.crl")
            End If
        End If

        Dim revoque = CertificateUtil.IsCertificateInCrl(cert, crlData)
        ' The cache file stays open during the check and is closed only after it.
        If fs IsNot Nothing Then fs.Close()
        Return revoque
    End Function


    ''' <summary>
    ''' Looks the certificate up by name in the personal store. Sesam-Vitale certificates that are
    ''' missing, or whose reload is forced, are fetched from the directory, with a .cer file as
    ''' fallback, and then installed. An empty name returns Nothing.
    ''' </summary>
    Public Function getCertificate(ByVal nomCertificat As String, ByVal certificatSesamVitale As Boolean) As System.Security.Cryptography.X509Certificates.X509Certificate2
        If nomCertificat = "" Then Return Nothing
        Dim cert As X509Certificate2 = CertificateUtil.GetCertificateFromStore(StoreName.My, nomCertificat)
        Dim forcageRechargementCertificatCourant As Integer = GetPrivateProfileInt("general", "forceRechargeCertificat", 0, tcecini)
        ' forceRechargeProchainCertificat is a one-shot flag: reading 1 forces a reload now and
        ' writes it back to 0. forceRechargeCertificat, by contrast, forces a reload on every call
        ' while it stays 1.
        Dim forcageRechargementProchainCertificat = GetPrivateProfileInt("general", "forceRechargeProchainCertificat", 0, tcecini)
        If forcageRechargementProchainCertificat = 1 Then
            forcageRechargementCertificatCourant = 1
            WritePrivateProfileString("general", "forceRechargeProchainCertificat", "0", tcecini)
        End If
        ' Either a missing certificate or a forced reload enters this branch.
        If cert Is Nothing Or forcageRechargementCertificatCourant = 1 Then
            If certificatSesamVitale Then
                Dim s As String = ""
                If encoursagrement = 1 Or carte_de_test Then
                    s = "cn=" + nomCertificat + ",ou=AC-FACTURATION-TEST,ou=AC-SESAM-VITALE-TEST-2034,o=sesam-vitale,c=fr"
                Else
                    s = "cn=" + nomCertificat + ",ou=AC-FACTURATION,ou=AC-SESAM-VITALE-2034,o=sesam-vitale,c=fr"
                End If
                cert = getCertificateLDAP(s)
                If cert Is Nothing Then
                    Log("Certificat 'CN=" + nomCertificat + "' non trouvé, tentative de chargement sur le poste")
                    Console.WriteLine("Certificat 'CN=" + nomCertificat + "' non trouvé, tentative de chargement sur le poste")
                    ' The fallback file is named after the part before @, so a name x@y loads
                    ' x.cer from the executable's folder.
                    Dim nomFichier = nomCertificat.Split("@"c)(0)
                    cert = CertificateUtil.ImportFromPEM(My.Application.Info.DirectoryPath & "\" & nomFichier & ".cer")
                End If
                If cert IsNot Nothing Then
                    Dim certImporteDansLeStoreUser As Boolean = False
                    ' Installation tries the current user's store first, and the machine store
                    ' only if that throws.
                    Try
                        CertificateUtil.PutCertificateToStore(cert, StoreLocation.CurrentUser)
                        certImporteDansLeStoreUser = True
                    Catch ex As Exception

                    End Try
                    If certImporteDansLeStoreUser = False Then
                        Try
                            CertificateUtil.PutCertificateToStore(cert, StoreLocation.LocalMachine)
                        Catch ex As Exception
                            'pas de droits d'écriture dans le store :
                            'on exporte en PEM pour un import via le lanceur (scriptInstallCertificatsConsent.bat)
                            CertificateUtil.ExportToPEM(cert, My.Application.Info.DirectoryPath & "\" & nomCertificat & ".pem")
                            ' When neither store accepts the certificate, it is left as a PEM
                            ' named after the full certificate name and the exception propagates,
                            ' so the caller gets no certificate.
                            Throw ex
                        End Try
                    End If
                    ' A forced reload also leaves a PEM copy beside the executable.
                    If forcageRechargementCertificatCourant = 1 Then
                        CertificateUtil.ExportToPEM(cert, My.Application.Info.DirectoryPath & "\" & nomCertificat & ".pem")
                    End If
                End If
            Else
                ' Non-Sesam-Vitale certificates are never downloaded. This message appears when
                ' the store lookup failed or a reload was forced; in the forced case the
                ' certificate found in the store is still returned.
                Log("Certificat Inconnu : " & nomCertificat & vbCrLf & "Si vous Travaillez avec un OCT, veuillez voir avec cet OCT pour récupérer et installer le Certificat nécessaire")
                Console.WriteLine("Certificat Inconnu : " & nomCertificat & vbCrLf & "Si vous Travaillez avec un OCT, veuillez voir avec cet OCT pour récupérer et installer le Certificat nécessaire")
            End If
        End If
        Return cert
    End Function

    ''' <summary>
    ''' Reads the userCertificate;binary attribute of the given DN from the Sesam-Vitale directory
    ''' and builds the certificate from those DER bytes. Returns Nothing when the lookup gives no
    ''' data.
    ''' </summary>
    Public Function getCertificateLDAP(chaineDeRechercheCertificat As String) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Dim cert As X509Certificate2 = Nothing
        Dim der As Byte() = CertificateUtil.getDataLDAP(chaineDeRechercheCertificat, "userCertificate;binary", "annuaire.sesam-vitale.fr")
        If der IsNot Nothing Then
            cert = New X509Certificate2(der)
        End If
        Return cert
    End Function

    ''' <summary>
    ''' sslPolicyErrors is a flags value but is compared with =, so each branch matches only that
    ''' exact single error. A combination such as a name mismatch plus chain errors falls through to
    ''' the final Else and is refused.
    ''' </summary>
    Public Function ValidateServerCertificate(ByVal sender As Object,
                                                    ByVal certificate As X509Certificate,
                                                    ByVal chain As X509Chain,
                                                    ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        If sslPolicyErrors = SslPolicyErrors.None Then
            Return True
        End If
        ' A host name mismatch on its own is always refused, and the certificate subject is
        ' logged.
        If sslPolicyErrors = SslPolicyErrors.RemoteCertificateNameMismatch Then
            Log("RemoteCertificateNameMismatch " + certificate.Subject)
            Return False
        End If
        ' The host of the client in use (under Mono the sender is its SslStream, which has no host).
        If client.Host.Contains("mssante.fr") Then
            Return True
        End If
        ' For chain errors alone, an untrusted root is tolerated only on a self-signed
        ' certificate, where subject equals issuer. The first other status that is not NoError
        ' refuses the certificate; if none does, it is accepted.
        If sslPolicyErrors = SslPolicyErrors.RemoteCertificateChainErrors Then

            If chain IsNot Nothing And chain.ChainStatus IsNot Nothing Then
                For Each status As X509ChainStatus In chain.ChainStatus
                    If (certificate.Subject = certificate.Issuer) And (status.Status = X509ChainStatusFlags.UntrustedRoot) Then
                        ' Self-signed certificates with an untrusted root are valid.
                        Log("Self-signed certificates with an untrusted root are valid. ")
                    Else
                        If status.Status <> X509ChainStatusFlags.NoError Then
                            ' If there are any other errors in the certificate chain,
                            ' the certificate is invalid, so the method returns false.
                            Log("status.Status : " & status.Status)
                            Return False
                        End If
                    End If
                Next
            End If
            ' When processing reaches this line, the only errors in the certificate
            ' chain are untrusted root errors for self-signed certificates. 
            ' These certificates are valid for the sample application. 
            Log("ok untrusted root errors")
            Return True
        Else
            ' Any remaining case, such as a missing remote certificate, is refused, and the
            ' numeric flags value is logged.
            Log("Certificat forcé")
            Log("cas non accepté")
            Log(" sslPolicyErrors : " & sslPolicyErrors)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Holds the parameters of one send: envoyerSMTP reads them, and addAttachment reads them again
    ''' for every attachment. typeFichier both selects compression and becomes the
    ''' Content-Description header, and an empty nomCertificat sends attachments unencrypted.
    ''' certificatPEM_local makes nomCertificat a PEM file path, and nomDuFichierCompresse is the
    ''' entry name stored in the gzip data.
    ''' </summary>
    Public Class appelSmtpStructure
        Public adresseDestinataire As String = ""
        Public bodyMessage As String = ""
        Public bodyhtml As Boolean = False
        Public sujetMessage As String = ""
        Public typeFichier As String = ""
        Public adresseEnvoie As String = ""
        Public piecesJointes As List(Of accesMSSante.pieceJointe) = Nothing
        Public nomCertificat As String = ""
        Public certificatPEM_local As Boolean = False
        Public certificatSesamVitale As Boolean = False
        Public nomDuFichierCompresse As String = ""
    End Class

    ''' <summary>
    ''' Turns one attachment into message content: compression if requested, then encryption to the
    ''' chosen certificate, then a file attachment or an alternate view. Returns False with a popup
    ''' when the certificate is missing, revoked or expired. Returns False after disposing the
    ''' message when no data is left to attach.
    ''' </summary>
    Public Function addAttachment(ByRef message As MailMessage, ByRef attachment As accesMSSante.pieceJointe, ByRef parametresSmtp As appelSmtpStructure, compress As Boolean) As Boolean
        'contenu des pjs : 
        '           - PJ1 : le fichier à la norme SV 1.40 XEN11 -- déjà crypté si AMC et PJ normale
        '           - PJ2 : le fichier à la norme SV 1.40 XEN12 (pour telechargement partiel ou rejet liasse)
        Dim attachmentData As Byte() = attachment.contenu

        If compress Then
            ' compression du fichier à appliquer avant le cryptage TLS/BES
            attachmentData = SMTPUtil.CompressZLIB_FisiSV32_data_nom(attachmentData, parametresSmtp.nomDuFichierCompresse)
            ' Each compressed result overwrites fichierF32_data.zip in the instance folder, so
            ' only the last attachment's compressed data stays there.
            StreamUtil.ExporterDataDansFichier(attachmentData, CommonServices.cheminInstanceApplication & "/fichierF32_data.zip")
        End If

        Dim stream As MemoryStream
        If parametresSmtp.nomCertificat <> "" Then
            Dim cert As X509Certificate2 = Nothing
            ' With certificatPEM_local the certificate is read straight from a PEM path; otherwise
            ' getCertificate resolves it from the store or the directory.
            If parametresSmtp.certificatPEM_local Then
                cert = CertificateUtil.ImportFromPEM(parametresSmtp.nomCertificat)
            Else
                cert = getCertificate(parametresSmtp.nomCertificat, parametresSmtp.certificatSesamVitale)
            End If
            If cert Is Nothing Then
                teleservices_librairie.afficherPopUp("Certificat de Cryptage des Fichiers à Envoyer Introuvable", PopupErreurType.MsgBoxInformation, "")
                Return False
            End If
            If IsCertificateInCrl(cert) Then
                teleservices_librairie.afficherPopUp("Le Certificat de Cryptage des Fichiers a été révoqué", PopupErreurType.MsgBoxInformation, "")
                Return False
            End If

            ' Whole days from now to NotAfter. Only a negative count blocks the send, so expiry is
            ' enforced at day granularity.
            Dim jour As Integer = CInt(DateDiff(DateInterval.Day, Date.Now, cert.NotAfter))
            If jour < 0 Then
                teleservices_librairie.afficherPopUp("Les certificats de chiffrement utilisés sont périmés et doivent être mis à jour (date limite : " + cert.NotAfter.ToString("dd/MM/yyyy") + ")" + vbCrLf + "Veuillez contacter votre éditeur ou votre distributeur", PopupErreurType.MsgBoxInformation, "")
                Return False
            End If

            Dim pathDestination = CommonServices.cheminInstanceApplication
            ' encryptDataOpenSSL takes a certificate file path, so the certificate is first
            ' written to Certificat.pem in the instance folder. That file is overwritten for every
            ' encrypted attachment.
            CertificateUtil.ExportToPEM(cert, pathDestination & "\Certificat.pem")

            attachmentData = CryptoUtil.encryptDataOpenSSL(attachmentData, pathDestination & "\Certificat.pem")
        Else
            'soit on ne crypte pas
            'soit on bloque
        End If
        ' This also catches an encryption step that returned Nothing.
        If attachmentData Is Nothing Then
            message.Dispose()
            Return False
        End If
        stream = New MemoryStream(attachmentData)
        ' Option Compare Text makes this extension test case-insensitive, so .RTF files are also
        ' added as ordinary attachments. Every other file travels as an alternate view of type
        ' Application/EDI-consent, named after the piece.
        If System.IO.Path.GetExtension(attachment.nomPiece) = ".rtf" Then
            Dim attachementRtf As Attachment = New System.Net.Mail.Attachment(stream, attachment.nomPiece)
            message.Attachments.Add(attachementRtf)
        Else
            ' The media type with its name set as a ContentType's Name, which quotes a name with spaces or accents (Mono's string form takes no parameter).
            Dim fichierEdiCrypte As AlternateView = New AlternateView(stream, New System.Net.Mime.ContentType("Application/EDI-consent") With {.Name = attachment.nomPiece})
            message.AlternateViews.Add(fichierEdiCrypte)
        End If
        Return True
    End Function

    ''' <summary>
    ''' return true if mail sent
    ''' </summary>
    ''' <param name="parametresSmtp"></param>
    ''' <returns></returns>
    Public Function envoyerSMTP(ByVal parametresSmtp As appelSmtpStructure, Optional allowRetry As Boolean = True, Optional afficherMessages As Boolean = True) As Boolean

        ' Sends one message synchronously through the shared client. An empty recipient stops here
        ' with a popup, before the sender is checked.
        If parametresSmtp.adresseDestinataire.Length = 0 Then
            teleservices_librairie.afficherPopUp("adresse destinataire vide", PopupErreurType.MsgBoxInformation, "")
            Return False
        End If

        Dim msg As String
        ' An empty sender is only logged, with no popup, and nothing is sent. It stays empty until
        ' initialiserClientSMTP has run with an address.
        If adresseExpediteur.Length = 0 Then
            msg = "adresse expediteur vide" & vbCrLf & "veuillez configurer la télétransmission pour pouvoir envoyer les traces"
            Log(msg)
            Return False
        End If

        Try
            ' Compression is decided once from typeFichier and applies to every attachment of the
            ' message.
            Dim compress As Boolean = leFichierEstIlCompresse(parametresSmtp.typeFichier)

            Dim address_expediteur As New MailAddress(adresseExpediteur)
            Dim address_destinataire As New MailAddress(parametresSmtp.adresseDestinataire)

            Dim message As New MailMessage(address_expediteur, address_destinataire)

            If parametresSmtp.piecesJointes IsNot Nothing Then
                ' Attachments are processed in list order, and the first one addAttachment rejects
                ' aborts the whole send.
                For i = 0 To parametresSmtp.piecesJointes.Count - 1
                    If Not addAttachment(message, parametresSmtp.piecesJointes(i), parametresSmtp, compress) Then
                        Return False
                    End If
                Next
            End If

            message.Subject = parametresSmtp.sujetMessage

            'les traces
            If (parametresSmtp.bodyMessage.Length) > 0 Then
                message.Body = parametresSmtp.bodyMessage
                If parametresSmtp.bodyhtml Then message.IsBodyHtml = True
            End If

            'voir paramétrage generique
            'Si l'envoi de la trace ou du compte rendu est effectué vers une connexion 4.0 :
            'ENVOYER l'entête MIME suivante : « Mime_Version:1.0 »
            'Si le fichier envoyé dans le message est compressé (*.GZ) :
            'ENVOYER l'entête MIME suivante : « Content_Description: <Valeur de B100> »
            'Sinon
            'ENVOYER l'entête MIME suivante : « Content_Description: TRACE »

            'Mime - Version: 1.0
            'Content - Description: "B100 ou PJ..."

            message.Headers.Add("Mime-Version", "1.0")
            ' Content-Description carries typeFichier as given and is omitted when empty, while
            ' Mime-Version is always added.
            If parametresSmtp.typeFichier.Length > 0 Then
                message.Headers.Add("Content-Description", parametresSmtp.typeFichier)
            End If

            'ce type de command blocke toutes les entrées utilisateurs au niveau des vtpolices dans du powerbuilder avec le moteur win10-ie11
            SMTPUtil.client.Send(message)
            message.Dispose()
            Return True
        Catch ex As Exception
            ' A server reply asking for a new connection or reporting a submission rate limit gets
            ' one retry. The client is rebuilt with the same host, port, credentials and SSL
            ' setting, and the send is repeated with allowRetry False, so no second retry happens.
            ' The retry does not pass afficherMessages, so its failure shows a popup.
            If (ex.Message.Contains("new connection required") Or ex.Message.Contains("Message submission rate for this client has exceeded the configured limit")) And allowRetry Then
                initialiserClientSMTP(client.Host, client.Port, adresseExpediteur, CType(client.Credentials, NetworkCredential), client.EnableSsl)
                Return envoyerSMTP(parametresSmtp, False)
            Else
                Dim msg2 As String
                ' The inner exception's message is appended when present. The text always goes to
                ' the log, and to a popup only when afficherMessages is True.
                If ex.InnerException Is Nothing Then
                    msg2 = "exception dans la transmission vers " & parametresSmtp.adresseDestinataire & " : " & ex.Message & vbCrLf & ex.StackTrace
                Else
                    msg2 = "exception dans la transmission vers " & parametresSmtp.adresseDestinataire & " : " & ex.Message & " " & ex.InnerException.Message & vbCrLf & ex.StackTrace
                End If
                Log(msg2)
                If afficherMessages Then
                    teleservices_librairie.afficherPopUp(msg2, PopupErreurType.MsgBoxInformation, "")
                End If
                Return False
            End If
        End Try

    End Function

    ''' <summary>
    ''' Dans VBM, voir fonction getCertificate_1_40_11 de tlsg_tele2000
    ''' This can be used to force a certificate by modifying the IniFile
    ''' Retourne le certificat par défaut pour PJ de facture
    ''' </summary>
    ''' <param name="env_type_facture"></param>
    ''' <returns></returns>
    Public Function getCertificate_1_40_11(env_type_facture As String, ByRef forcageCertificat As Boolean) As String

        ' Picks the certificate name for an invoice attachment. An empty env_type_facture or "1"
        ' selects the AMO name, and any other value the AMC name. An ini override is returned with
        ' forcageCertificat set True; otherwise a built-in default name is returned.
        ' forcageCertificat is never set False here, so the caller's initial value stands.
        Dim env_nom_certificat_normal As String
        Dim env_nom_certificat_complements As String
        Dim NExtrait1 As Integer
        Dim DefautValue1 As String
        Dim DefautValue2 As String
        Dim NomSection As String
        Dim ValueKey As String
        ' Test mode, under the same encoursagrement and carte_de_test rule as getCertificate,
        ' reads overrides from FORCAGE_DEBUG and falls back to the debug names. Production reads
        ' FORCAGE_CERT and falls back to the production names.
        If encoursagrement = 1 Or carte_de_test Then

            'facture normale
            env_nom_certificat_normal = Space(255)
            NomSection = "FORCAGE_DEBUG"
            ValueKey = "certificatAMO"
            DefautValue1 = ""

            NExtrait1 = GetPrivateProfileString(NomSection, ValueKey, DefautValue1, env_nom_certificat_normal, 255, tcecini)
            'si truqueur alors forcage
            If NExtrait1 > 0 Then
                env_nom_certificat_normal = Left(env_nom_certificat_normal, NExtrait1)
                env_nom_certificat_normal = Trim(env_nom_certificat_normal)
                env_nom_certificat_normal = "" 'certificat de test
            Else
                env_nom_certificat_normal = ""
            End If


            'facture complementaire
            env_nom_certificat_complements = Space(255)
            DefautValue2 = ""

            NExtrait1 = GetPrivateProfileString("FORCAGE_DEBUG", "certificatAMC", DefautValue2, env_nom_certificat_complements, 255, tcecini)
            'si truqueur alors forcage
            If NExtrait1 > 0 Then
                ' A value made only of spaces trims to empty and so falls back to the default AMC
                ' name.
                env_nom_certificat_complements = Left(env_nom_certificat_complements, NExtrait1)
                env_nom_certificat_complements = Trim(env_nom_certificat_complements)
            Else
                env_nom_certificat_complements = ""
            End If


            If env_type_facture.Length = 0 Then
                'facture Normale : env_type_facture.length = 0
                If env_nom_certificat_normal.Length > 0 Then
                    forcageCertificat = True
                    Return env_nom_certificat_normal
                Else
                    Return "amo_pj.vn@debug.rss.fr"
                End If
            ElseIf env_type_facture = "1" Then
                If env_nom_certificat_normal.Length > 0 Then
                    forcageCertificat = True
                    Return env_nom_certificat_normal
                Else
                    Return "amo_pj.vn@debug.rss.fr"
                End If

            Else
                If env_nom_certificat_complements.Length > 0 Then
                    forcageCertificat = True
                    Return env_nom_certificat_complements
                Else
                    Return "amc_pj.vn@debug.rss.fr"
                End If

            End If
        Else

            'facture normale
            env_nom_certificat_normal = Space(255)
            NomSection = "FORCAGE_CERT"
            ValueKey = "certificatAMO"
            DefautValue1 = ""
            Dim nExtraitReel As Integer = GetPrivateProfileString(NomSection, ValueKey, DefautValue1, env_nom_certificat_normal, 255, tcecini)
            If nExtraitReel > 0 Then
                ' The count returned by the profile read cuts off the padding, and Trim then
                ' removes surrounding spaces; an all-space value ends up empty and selects the
                ' default name.
                env_nom_certificat_normal = Left(env_nom_certificat_normal, nExtraitReel)
                env_nom_certificat_normal = Trim(env_nom_certificat_normal)
            Else
                env_nom_certificat_normal = ""
            End If

            'facture complementaire
            env_nom_certificat_complements = Space(255)
            NomSection = "FORCAGE_CERT"
            ValueKey = "certificatAMC"
            DefautValue2 = ""
            nExtraitReel = GetPrivateProfileString(NomSection, ValueKey, DefautValue2, env_nom_certificat_complements, 255, tcecini)
            If nExtraitReel > 0 Then
                ' The AMC override is read the same way, from the same FORCAGE_CERT section.
                env_nom_certificat_complements = Left(env_nom_certificat_complements, nExtraitReel)
                env_nom_certificat_complements = Trim(env_nom_certificat_complements)
            Else
                env_nom_certificat_complements = ""
            End If

            If env_type_facture.Length = 0 Then
                'facture Normale : env_type_facture.length = 0
                If env_nom_certificat_normal.Length > 0 Then
                    forcageCertificat = True
                    Return env_nom_certificat_normal
                Else
                    Return "amo_pj.reel@reel.rss.fr"
                End If
            ElseIf env_type_facture = "1" Then
                If env_nom_certificat_normal.Length > 0 Then
                    forcageCertificat = True
                    Return env_nom_certificat_normal
                Else
                    Return "amo_pj.reel@reel.rss.fr"
                End If
            Else
                If env_nom_certificat_complements.Length > 0 Then
                    forcageCertificat = True
                    Return env_nom_certificat_complements
                Else
                    Return "amc_pj.reel@reel.rss.fr"
                End If
            End If
        End If

    End Function

End Module
