''' <summary>
''' Sends one stream as a MIME part of an e-mail through a single shared SmtpClient.
''' initialiserClientSMTP must run before envoyerSMTP: it creates the client, stores the sender
''' address and, when SSL is on, installs ValidateServerCertificate as the certificate callback of
''' ServicePointManager. envoyerSMTP copies the caller's stream into memory and adds it as an
''' alternate view whose content type carries the file name. Failures are logged, shown in a message
''' box and returned as False.
''' </summary>
Module SMTPUtil

    Public Class appelSmtpStructure
        Public adresseDestinataire As String = ""
        Public sujetMessage As String = ""
        Public fluxATransmettre As System.IO.Stream = Nothing
        Public nomFichierJoint As String = ""
    End Class

    Private mailSent As Boolean = False
    Private client As System.Net.Mail.SmtpClient = Nothing
    Private adresseOrigine As String
    Private adresseExpediteur As String

    Public Sub initialiserClientSMTP(ByVal smtpServeur As String, ByVal smtpPort As Integer, ByVal adrExpediteur As String, ByVal identificationSMTP As System.Net.NetworkCredential, ByVal enableSSL As Boolean)
        ' The callback is set on ServicePointManager, so it applies to every SSL connection of the
        ' process, not only this client, and a later call with SSL off does not remove it.
        If enableSSL Then System.Net.ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
        client = New System.Net.Mail.SmtpClient(smtpServeur, smtpPort)
        adresseExpediteur = adrExpediteur
        client.EnableSsl = enableSSL
        If identificationSMTP IsNot Nothing Then
            client.UseDefaultCredentials = False
            client.Credentials = identificationSMTP
        End If

    End Sub

    Public Function envoyerSMTP(ByVal parametresSmtp As appelSmtpStructure) As Boolean

        Divers.Log("envoi SMTP util")

        ' An empty recipient returns False before any message is built.
        If parametresSmtp.adresseDestinataire.Length = 0 Then
            Return False
        End If

        Try
            Dim emailFrom As New System.Net.Mail.MailAddress(adresseExpediteur)
            Dim emailTo As New System.Net.Mail.MailAddress(parametresSmtp.adresseDestinataire)
            Dim mm As New System.Net.Mail.MailMessage(emailFrom, emailTo)


            ' The stream is rewound so it is read from its start whatever the caller has already
            ' read. A stream that cannot seek throws here, and the Catch reports it.
            parametresSmtp.fluxATransmettre.Position = 0
            Dim streamdata As Byte()
            streamdata = StreamUtil.GetBytesFromStream(parametresSmtp.fluxATransmettre)
            ' A Nothing result counts as failure: the message is disposed and False is returned
            ' with no message box.
            If streamdata Is Nothing Then
                mm.Dispose()
                Return False
            Else
                Dim ms As New System.IO.MemoryStream(streamdata)

                ' The in-memory copy goes in as an AlternateView, not an Attachment. The file name
                ' is appended to the media type string as a name parameter.
                Dim attachView = New System.Net.Mail.AlternateView(ms, "Application/EDI-consent; name=" + parametresSmtp.nomFichierJoint)
                mm.AlternateViews.Add(attachView)

                mm.Subject = parametresSmtp.sujetMessage
                mm.Headers.Add("Mime-Version", "1.0")
                ' If Send throws, the Dispose and Close calls below are skipped and the Catch
                ' returns False.
                client.Send(mm)
                mm.Dispose()
                ms.Close()
                Return True
            End If

        Catch E As Exception

            Dim msg As String

            ' The inner exception's message is added when there is one, so the underlying cause
            ' shows in both the log and the box.
            If E.InnerException Is Nothing Then
                msg = "exception dans la transmission : " + E.Message
            Else
                msg = "exception dans la transmission : " + E.Message + " " + E.InnerException.Message
            End If
            Divers.Log(msg)
            System.Windows.Forms.MessageBox.Show(msg)

            Return False
        End Try


    End Function

    Private Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean

        If sslPolicyErrors = System.Net.Security.SslPolicyErrors.None Then
            Return True
        End If

        ' sslPolicyErrors is a set of flags compared by equality here, so a name mismatch combined
        ' with chain errors matches no branch and is refused at the end.
        If sslPolicyErrors = System.Net.Security.SslPolicyErrors.RemoteCertificateNameMismatch Then

            Divers.Log("RemoteCertificateNameMismatch " + certificate.Subject)
            Return False
        End If

        If sslPolicyErrors = System.Net.Security.SslPolicyErrors.RemoteCertificateChainErrors Then

            If (chain IsNot Nothing) And (chain.ChainStatus IsNot Nothing) Then

                For Each status As System.Security.Cryptography.X509Certificates.X509ChainStatus In chain.ChainStatus
                    ' Subject equal to Issuer is the self-signed test. A certificate from another
                    ' issuer with UntrustedRoot falls to the Else branch and is refused.
                    If certificate.Subject = certificate.Issuer And status.Status = System.Security.Cryptography.X509Certificates.X509ChainStatusFlags.UntrustedRoot Then
                        ' Self-signed certificates with an untrusted root are valid. 
                        Divers.Log("Self-signed certificates with an untrusted root are valid. ")
                        Continue For
                    Else
                        If status.Status <> System.Security.Cryptography.X509Certificates.X509ChainStatusFlags.NoError Then
                            ' If there are any other errors in the certificate chain, the certificate is invalid, 
                            ' so the method returns false.
                            Divers.Log("status.Status : " & status.Status)
                            Return False
                        End If
                    End If
                Next
            End If

            ' When processing reaches this line, the only errors in the certificate chain are 
            ' untrusted root errors for self-signed certificates. These certificates are valid
            ' for default Exchange server installations, so return true.

            Divers.Log("ok untrusted root errors")
            ' An empty ChainStatus array also reaches this line, so chain errors with no listed
            ' status are accepted.
            Return True
        End If


        ' Any other value, such as RemoteCertificateNotAvailable or a combination of flags, ends
        ' here and is refused; all three log lines are written each time.
        Divers.Log("Certificat forcé")

        Divers.Log("cas non accepté")
        Divers.Log(" sslPolicyErrors : " & sslPolicyErrors)
        Return False

    End Function

End Module
