''' <summary>
''' Sends a mail composed in a rich-text editor, taking its recipients, subject, reference message
''' id and receipt flag from public fields that the caller sets before showing the form. On load,
''' the original message is displayed and a supplied subject is locked. On send, the editor's RTF is
''' converted to HTML. An ini switch then chooses between two paths. The secure-messaging module
''' gets the whole recipient string in one call and the document is logged. Otherwise, a plain SMTP
''' loop reads its server settings from the same ini file and sends to each semicolon-separated
''' address in turn.
''' </summary>
Public Class FrmMail
    Public objetOrigine As String
    Public messageOrigine As String
    Public mailOrigine As String
    Public messageIdOrigine As String
    Public accuseDeReception As Boolean

    ''' <summary>
    ''' Left empty, it is filled from getConfigIniMsSante on the first send through the
    ''' secure-messaging path.
    ''' </summary>
    Public iniConfigMsSante As String = ""
    Public typeDocument As String
    Public numMedecin As Integer

    Private Sub btEnvoyer_Click(sender As Object, e As EventArgs) Handles btEnvoyer.Click
        ' Both sending paths use this same HTML body, built from RichTextBox2's RTF and wrapped in
        ' html tags.
        Dim messageRTF As String = "<html>" & RtfPipe.Rtf.ToHtml(RichTextBox2.Rtf) & "</html>"
        ' The key defaults to 1, so the secure-messaging path runs unless the ini sets another
        ' value.
        If DeclareCS32.GetPrivateProfileInt("MAIL", "MsSante", 1,
                                                        structures_publiques_generales.Filenameini) = 1 Then
            If iniConfigMsSante.Length = 0 Then
                iniConfigMsSante = structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniMsSante()
            End If
            ' The list stays empty, so this path sends no attachments.
            Dim pjs As New List(Of accesMSSante.pieceJointe)
            ' On success the document is recorded with an id from MMddhhmmss, where hh is 12-hour:
            ' March 7 at 14:05:09 gives "0307020509". On failure the form stays open.
            If accesMSSante.envoyerPJVersMsSante(numMedecin, typeDocument, mailOrigine, tbObjet.Text, pjs, accuseDeReception, messageRTF, messageIdOrigine, cbPrioritaire.Checked) Then
                Call structures_publiques_generalesVB.teleservices_lib_dmp.ajouterDocumentMsSante(DateTime.Now, CStr(CInt(typeDocumentDMP.mail)), Date.Now().ToString("MMddhhmmss"), mailOrigine, tbObjet.Text)
                Me.Close()
            Else
                Call structures_publiques_generalesVB.teleservices_librairie.afficherPopUp("Le mail n'a pas pu être envoyé", PopupErreurType.ERREUR, "")
            End If
        Else
            Cursor.Current = Cursors.WaitCursor
            Dim monserveur As String
            Dim monport As Integer
            Dim monexpediteur As String

            ' Each key is read into a 255-space buffer, and A is the count of characters copied,
            ' so Left drops the padding.
            Dim Rep_smtp As String = ""
            Rep_smtp = Space$(255)
            Dim A As Integer = gereBaseSqlDALNERIAModule.GetPrivateProfileString("MAIL", "SMTP", "", Rep_smtp, 250, Filenameini)
            monserveur = Strings.Left(Rep_smtp, A)

            Rep_smtp = Space$(255)
            A = gereBaseSqlDALNERIAModule.GetPrivateProfileString("MAIL", "Port", "25", Rep_smtp, 250, Filenameini)
            monport = Strings.Left(Rep_smtp, A)

            Rep_smtp = Space$(255)
            A = gereBaseSqlDALNERIAModule.GetPrivateProfileString("MAIL", "Adresse", "", Rep_smtp, 250, Filenameini)
            monexpediteur = Strings.Left(Rep_smtp, A)

            Dim motDePasse As String
            A = gereBaseSqlDALNERIAModule.GetPrivateProfileString("MAIL", "Smtppassword", "", Rep_smtp, 250, Filenameini)
            motDePasse = Strings.Left(Rep_smtp, A)

            Dim credentials As System.Net.NetworkCredential
            ' Without a password, Nothing is passed as credentials to initialiserClientSMTP.
            If motDePasse.Length > 0 Then
                credentials = New System.Net.NetworkCredential(monexpediteur, motDePasse)
            Else
                credentials = Nothing
            End If

            Dim useSSL As Boolean = IIf(DeclareCS32.GetPrivateProfileInt("MAIL", "enableSMTPSSL", "0", structures_publiques_generales.Filenameini) = "1", True, False)

            Call SMTPUtil.initialiserClientSMTP(monserveur, monport, monexpediteur, credentials, useSSL)

            'on découpe les destinataires
            Dim destinataires() As String = mailOrigine.Split(";"c)
            Dim erreurs As New List(Of String)
            Dim hasard As New Random

            ' Empty entries, such as the one left by a trailing ";", are skipped.
            For i As Integer = 0 To destinataires.Length - 1
                If destinataires(i).Length = 0 Then
                    Continue For
                End If
                Dim appelSMTP As New SMTPUtil.appelSmtpStructure
                appelSMTP.adresseDestinataire = destinataires(i)
                appelSMTP.sujetMessage = tbObjet.Text
                appelSMTP.bodyMessage = messageRTF
                appelSMTP.bodyhtml = True
                ' Each address gets its own message, and a failure is collected instead of
                ' stopping the loop.
                If Not SMTPUtil.envoyerSMTP(appelSMTP, False, False) Then
                    erreurs.Add(destinataires(i))
                End If

                ' Next(1500) returns 0 to 1499, so each send, the last included, is followed by a
                ' pause of 500 to 1999 ms.
                Dim delai As Integer = hasard.Next(1500) + 500
                System.Threading.Thread.Sleep(delai)
            Next

            If erreurs.Count = 0 Then
                MsgBox("Envoi effectué.", MsgBoxStyle.Information, "IxraNix - Mail")
            Else
                ' Failed addresses are listed in a single message, separated by spaces.
                MsgBox("Echec de l'envoi !" & vbCrLf & Join(erreurs.ToArray, " "), MsgBoxStyle.Critical, "IxraNix - Mail")
            End If

            Cursor.Current = System.Windows.Forms.Cursors.Default


        End If

    End Sub

    Private Sub FrmMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RichTextBox1.Text = messageOrigine

        ' objetOrigine is read with Length, so the caller must set it before the form loads.
        If objetOrigine.Length > 0 Then
            tbObjet.Text = objetOrigine
            tbObjet.Enabled = False
        Else
            tbObjet.Enabled = True
        End If
    End Sub
End Class
