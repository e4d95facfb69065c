Imports Teleservices

''' <summary>
''' The mail jobs' openers: the program's mail window (Teleservices.FrmMail) with what it reads set, and a document
''' of the record sent with its file, as OrdoStruct.btMsSante sends a prescription: through the MSSanté box of the
''' settings ([MAIL] MsSante=1, accesMSSante) or the practice's mail server ([MAIL] SMTP...), with its
''' Historique_MsSante row.
''' </summary>
Module mMail

    ' The sent mail's rows are kept in the local DMP base (Historique_MsSante): opened as the start opens it.
    Private Sub ouvrirBaseHistorique()
        If structures_publiques_dmp.dbaseDMP Is Nothing Then DMP.dmpInterface.ouvrirBaseDMP("")
    End Sub

    ''' <summary>The mail addresses of the patients the query gives: of each, the first of the record's extra numbers
    ''' and addresses (telsup0..7, Form2's "@" panel) that is one.</summary>
    Function adressesPatients(ByVal requete As String) As List(Of String)
        Dim res As New List(Of String)
        If requete = "" Then Return res
        Dim ids As New List(Of Integer)
        Dim rs As DAO.Recordset = mydb.OpenRecordset(requete, DAO.RecordsetTypeEnum.dbOpenSnapshot, dbOptions)
        While Not rs.EOF
            ids.Add(CInt(rs.Fields("identifiant").Value))
            rs.MoveNext()
        End While
        rs.Close()
        Dim qd As DAO.QueryDef = mydb.CreateQueryDef("", "PARAMETERS pId Long; select * from patient where identifiant = pId")
        For Each id As Integer In ids
            qd.Parameters("pId").Value = id
            rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If Not rs.EOF Then
                For i As Integer = 0 To 7
                    Dim a As String = Trim(videsinull(rs.Fields("telsup" & i)))
                    If a.Contains("@") Then
                        res.Add(a)
                        Exit For
                    End If
                Next
            End If
            rs.Close()
        Next
        Return res
    End Function

    ''' <summary>The mail window to these addresses (";" between them), its subject left to the user.</summary>
    Sub ouvrirMail(ByVal adresses As String)
        ouvrirBaseHistorique()
        Dim f As New FrmMail()
        f.mailOrigine = adresses
        f.objetOrigine = ""
        f.messageOrigine = ""
        f.messageIdOrigine = ""
        f.typeDocument = ""
        f.numMedecin = CInt(Val(G_IdentUser))
        f.Show()
    End Sub

    ''' <summary>A file of the record sent to destinataire with the file attached; its Historique_MsSante row names it
    ''' by its table and number (10 letters, 30 received documents, as getInfosDocument reads them).</summary>
    Function envoyerDocument(ByVal fichier As String, ByVal nom As String, ByVal destinataire As String, ByVal idTable As Integer, ByVal idDocument As Integer) As Boolean
        ouvrirBaseHistorique()
        Dim pj As New accesMSSante.pieceJointe
        pj.nomPiece = IO.Path.GetFileName(fichier)
        pj.type = If(IO.Path.GetExtension(fichier).ToLower = ".pdf", "application/pdf", "application/octet-stream")
        pj.contenu = IO.File.ReadAllBytes(fichier)
        Dim pjs As New List(Of accesMSSante.pieceJointe) From {pj}
        Dim sujet As String = nom & " - " & Trim(Form2.nom.Text & " " & Form2.Prenom.Text)
        Dim envoye As Boolean
        If GetPrivateProfileInt("MAIL", "MsSante", 1, Filenameini) = 1 Then
            envoye = accesMSSante.envoyerPJVersMsSante(CInt(Val(G_IdentUser)), "", destinataire, sujet, pjs, False, "", "", False)
        Else
            Dim motDePasse As String = lireIni("MAIL", "Smtppassword")
            SMTPUtil.initialiserClientSMTP(lireIni("MAIL", "SMTP"), CInt(Val(lireIni("MAIL", "Port", "25"))), lireIni("MAIL", "Adresse"),
                If(motDePasse = "", Nothing, New Net.NetworkCredential(lireIni("MAIL", "Adresse"), motDePasse)), lireIni("MAIL", "enableSMTPSSL") = "1")
            envoye = SMTPUtil.envoyerSMTP(New SMTPUtil.appelSmtpStructure With {.adresseDestinataire = destinataire, .sujetMessage = sujet, .bodyMessage = sujet, .piecesJointes = pjs}, False)
        End If
        If envoye Then
            If structures_publiques_dmp.dbaseDMP IsNot Nothing Then teleservices_lib_dmp.ajouterDocumentMsSante(Now, CStr(idTable), CStr(idDocument), destinataire, sujet)
            MsgBox("Message Envoyé")
        Else
            MsgBox("Impossible d'envoyer le message" & ControlChars.NewLine & "Voir les logs pour plus d'informations")
        End If
        Return envoye
    End Function

    Private Function lireIni(ByVal section As String, ByVal cle As String, Optional ByVal defaut As String = "") As String
        Dim buffer As String = Space(255)
        Dim n As Integer = GetPrivateProfileString(section, cle, defaut, buffer, 250, Filenameini)
        Return Left(buffer, n)
    End Function

End Module
