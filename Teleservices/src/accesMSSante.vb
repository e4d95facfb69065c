Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Text
Imports DMPLibrary.Tools

''' <summary>
''' Sending documents through the MSSanté secure mail and looking up addresses in the health
''' directory. The mail goes through SMTPUtil with the settings of the MSSanté ini; the directory
''' is asked at the address of [MsSante] annuaireUrl.
''' </summary>
Public Module accesMSSante

    ''' <summary>An attachment: file name, MIME type and bytes.</summary>
    Public Class pieceJointe
        Public nomPiece As String = ""
        Public type As String = "application/octet-stream"
        Public contenu As Byte()
    End Class

    ''' <summary>Where a document goes: the recipient's address, its DMP type, and whether a receipt is asked.</summary>
    Public Class Destinataire
        Public destinataire As String = ""
        Public typeDocRole As DMPLibrary.VIHF.Role
        Public accuseReception As Boolean = False
    End Class

    ''' <summary>A professional found by name in the directory.</summary>
    Public Class medecinRecherche
        Public idNational As String = ""
        Public nom As String = ""
        Public prenom As String = ""
        Public profession As String = ""
        Public specialite As String = ""
        Public adresse As String = ""
        Public mails As New List(Of String)
    End Class

    Private configIniMsSante As String = ""

    Private Function lireIni(ByVal section As String, ByVal cle As String, ByVal defaut As String, ByVal ini As String) As String
        Dim valeur As String = Space(1024)
        Dim n As Integer = DeclareCS32.GetPrivateProfileString(section, cle, defaut, valeur, 1024, ini)
        Return Left(valeur, n)
    End Function

    Private Function iniMsSante() As String
        If configIniMsSante.Length = 0 AndAlso structures_publiques_generalesVB.teleservices_dossier_patient IsNot Nothing Then
            configIniMsSante = structures_publiques_generalesVB.teleservices_dossier_patient.getConfigIniMsSante()
        End If
        Return configIniMsSante
    End Function

    ''' <summary>
    ''' Takes the MSSanté settings file to use for the next calls.
    ''' </summary>
    Public Sub initialiserService(ByVal configIni As String, ByVal certificat As Object, ByVal motDePasse As Object, ByVal parent As Object)
        configIniMsSante = fonctionsCommunes.videsinothing(configIni)
    End Sub

    ''' <summary>
    ''' Sends the attachments to destinataire from the practitioner's MSSanté box, as the settings
    ''' (formparamLien) write it: the first active address of [MsSante] emails
    ''' ("address:1:practitioner,...") that is numMedecin's, else the first active one, else [general]
    ''' adresseRetourMsSante&lt;numMedecin&gt;; signed in with [MsSante] emailsUser / emailsPass; through
    ''' the server of [MsSante] smtp and port. True when the mail has left.
    ''' </summary>
    Public Function envoyerPJVersMsSante(ByVal numMedecin As Integer, ByVal typeDocument As String, ByVal destinataire As String, ByVal objet As String,
                                         ByVal pjs As List(Of pieceJointe), ByVal accuseDeReception As Boolean, ByVal messageRTF As String,
                                         ByVal messageIdOrigine As String, ByVal prioritaire As Boolean) As Boolean
        Try
            Dim ini As String = iniMsSante()
            Dim actives = lireIni("MsSante", "emails", "", ini).Split(","c).Select(Function(m) m.Trim().Split(":"c)).Where(Function(m) m(0).Length > 0 AndAlso (m.Length < 2 OrElse m(1) = "1")).ToList()
            Dim boite = If(actives.FirstOrDefault(Function(m) m.Length > 2 AndAlso m(2) = CStr(numMedecin)), actives.FirstOrDefault())
            Dim expediteur As String = If(boite Is Nothing, lireIni("general", "adresseRetourMsSante" & numMedecin, "", ini), boite(0))
            Dim serveur As String = lireIni("MsSante", "smtp", "", ini)
            Dim port As Integer = DeclareCS32.GetPrivateProfileInt("MsSante", "port", 587, ini)
            Dim identifiant As String = lireIni("MsSante", "emailsUser", expediteur, ini)
            Dim motDePasse As String = lireIni("MsSante", "emailsPass", "", ini)
            If serveur.Length = 0 Then
                OutilsCommunication.Log("MSSanté : serveur manquant ([MsSante] smtp)")
                Return False
            End If
            SMTPUtil.initialiserClientSMTP(serveur, port, expediteur, New NetworkCredential(identifiant, motDePasse), True)
            Dim p As New SMTPUtil.appelSmtpStructure
            p.adresseDestinataire = destinataire
            p.adresseEnvoie = expediteur
            p.sujetMessage = If(prioritaire, "[URGENT] ", "") & objet
            p.bodyMessage = If(String.IsNullOrEmpty(messageRTF), objet, messageRTF)
            p.bodyhtml = Not String.IsNullOrEmpty(messageRTF)
            p.typeFichier = typeDocument
            p.piecesJointes = pjs
            Return SMTPUtil.envoyerSMTP(p, False, False)
        Catch ex As Exception
            OutilsCommunication.Log("envoyerPJVersMsSante : " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The CDA document as an attachment named after its file, or Nothing.
    ''' </summary>
    Public Function creerPjDeCDA(ByVal cda As Object, ByVal alim As Object, ByVal dateAlim As Date) As pieceJointe
        Try
            Dim pj As New pieceJointe
            pj.type = "text/xml"
            If TypeOf cda Is Xml.XmlDocument Then
                Using ms As New MemoryStream()
                    CType(cda, Xml.XmlDocument).Save(ms)
                    pj.contenu = ms.ToArray()
                End Using
            ElseIf TypeOf cda Is String AndAlso File.Exists(CStr(cda)) Then
                pj.contenu = File.ReadAllBytes(CStr(cda))
            ElseIf TypeOf cda Is Byte() Then
                pj.contenu = CType(cda, Byte())
            Else
                Return Nothing
            End If
            pj.nomPiece = "CDA_" & dateAlim.ToString("yyyyMMddHHmmss") & ".xml"
            Return pj
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The current patient as a recipient (the patient's MSSanté address is set by the caller).
    ''' </summary>
    Public Function getDestinataireFromPatientCourant() As CDAReader.annuaireSante
        Dim res As New CDAReader.annuaireSante
        Try
            Dim inf As structures_publiques_cartevitale.donnpatass = structures_publiques_generalesVB.teleservices_librairie.getInfosPatientCourant()
            res.nom = fonctionsCommunes.videsinothing(inf.nom)
            res.prenom = fonctionsCommunes.videsinothing(inf.prenom)
            res.idNational = fonctionsCommunes.videsinothing(inf.numeroimm)
            res.typeIdNational = "INS"
        Catch
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Answer of the directory for a query, or "" when it can't be reached.
    ''' </summary>
    Private Function interrogerAnnuaire(ByVal requete As String) As String
        Dim url As String = lireIni("MsSante", "annuaireUrl", "", iniMsSante())
        Try
            Using client As New WebClient()
                client.Encoding = Encoding.UTF8
                Return client.DownloadString(url.TrimEnd("/"c) & "/" & requete)
            End Using
        Catch ex As Exception
            OutilsCommunication.Log("annuaire santé : " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads the lines "idNational;nom;prenom;mail;adresse;cp;ville;specialite;titre;tel;tel2" of a directory answer.
    ''' </summary>
    Private Function lireLignesAnnuaire(ByVal reponse As String) As List(Of String())
        Dim res As New List(Of String())
        For Each ligne As String In reponse.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim champs As String() = ligne.Split(";"c)
            If champs.Length >= 11 Then res.Add(champs)
        Next
        Return res
    End Function

    ''' <summary>
    ''' The professional with this RPPS/ADELI number: his MSSanté address and his practice (address, postcode, town,
    ''' speciality, title, telephones).
    ''' </summary>
    Public Function rechercherMailsMedecinParId(ByVal idNational As String) As List(Of CDAReader.annuaireSante)
        Dim res As New List(Of CDAReader.annuaireSante)
        If String.IsNullOrEmpty(idNational) Then Return res
        For Each c In lireLignesAnnuaire(interrogerAnnuaire("mssante?id=" & Uri.EscapeDataString(idNational)))
            Dim a As New CDAReader.annuaireSante
            a.idNational = c(0) : a.nom = c(1) : a.prenom = c(2) : a.mailMsSante = c(3)
            a.adresse = c(4) : a.rue = c(4) : a.cp = c(5) : a.ville = c(6) : a.secteurActivite = c(7) : a.titre = c(8) : a.tel = c(9) : a.tel2 = c(10)
            a.typeIdNational = If(c(0).Length = 11, "8", "0")
            res.Add(a)
        Next
        Return res
    End Function

    ''' <summary>
    ''' MSSanté addresses of the card holder ([MsSante] nationalId).
    ''' </summary>
    Public Function rechercherMailsMedecin() As List(Of CDAReader.annuaireSante)
        Return rechercherMailsMedecinParId(lireIni("MsSante", "nationalId", "", iniMsSante()))
    End Function

    ''' <summary>
    ''' Professionals whose "name first-name" matches.
    ''' </summary>
    Public Function rechercherMedecin(ByVal nomPrenom As String) As List(Of medecinRecherche)
        Dim res As New Dictionary(Of String, medecinRecherche)
        For Each c In lireLignesAnnuaire(interrogerAnnuaire("mssante?nom=" & Uri.EscapeDataString(nomPrenom)))
            Dim m As medecinRecherche = Nothing
            If Not res.TryGetValue(c(0), m) Then
                m = New medecinRecherche
                m.idNational = c(0) : m.nom = c(1) : m.prenom = c(2)
                res.Add(c(0), m)
            End If
            If c(3).Length > 0 Then m.mails.Add(c(3))
        Next
        Return New List(Of medecinRecherche)(res.Values)
    End Function

    ''' <summary>
    ''' LOINC codes whose label contains texte, from the LOINC base (loincFR): code, label.
    ''' </summary>
    Public Function rechercheLoinc(ByVal texte As String) As Dictionary(Of String, String)
        Dim res As New Dictionary(Of String, String)
        Try
            If structures_publiques_generalesVB.db_Loinc Is Nothing AndAlso Not String.IsNullOrEmpty(structures_publiques_generalesVB.NomCompletBaseLoinc) Then
                structures_publiques_generalesVB.db_Loinc = UpgradeSupport.DAODBEngine_definst.OpenDatabase(structures_publiques_generalesVB.NomCompletBaseLoinc)
            End If
            If structures_publiques_generalesVB.db_Loinc Is Nothing Then Return res
            Dim qd As DAO.QueryDef = structures_publiques_generalesVB.db_Loinc.CreateQueryDef("", "PARAMETERS p Text; SELECT * FROM loinc WHERE libelle LIKE p")
            qd.Parameters("p").Value = "*" & texte & "*"
            Dim rs As DAO.Recordset = qd.OpenRecordset()
            While Not rs.EOF
                Dim code As String = fonctionsCommunes.videsinull(rs.Fields("code"))
                If Not res.ContainsKey(code) Then res.Add(code, fonctionsCommunes.videsinull(rs.Fields("libelle")))
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            OutilsCommunication.Log("rechercheLoinc : " & ex.Message)
        End Try
        Return res
    End Function

End Module
