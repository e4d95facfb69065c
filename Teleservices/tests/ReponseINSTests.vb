Imports System.IO
Imports Xunit
Imports Teleservices

''' <summary>
''' Reading an INSi search answer: the active INS, the former ones and the identity traits; an
''' answer with code 00 but an incomplete identity is refused.
''' </summary>
Public Class ReponseINSTests
    Implements IDisposable

    Private ReadOnly dossier As String

    ''' <summary>
    ''' The folder is not created here; DossierPatientFactice creates it together with its TLSI
    ''' subfolder. The NIR and key set next are the insured person's number that the INS code reads;
    ''' NIR_Beneficiaire is left empty.
    ''' </summary>
    Public Sub New()
        dossier = Path.Combine(Path.GetTempPath(), "teleservices_" & Guid.NewGuid().ToString("N"))
        structures_publiques_generalesVB.teleservices_dossier_patient = New DossierPatientFactice(dossier)
        ServiceCommon.NIR_Assure = "1850712345678"
        ServiceCommon.Cle_NIR_Assure = "65"
        ServiceCommon.NIR_Beneficiaire = ""
    End Sub

    ''' <summary>
    ''' Clears both module-wide references so the next test starts without this test's patient
    ''' folder or INS result.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        structures_publiques_generalesVB.teleservices_dossier_patient = Nothing
        INSservice.ins_assure = Nothing
        Try
            Directory.Delete(dossier, True)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Writes the answer to rep.xml, replacing it on each call, and returns its path. Code 00, one
    ''' active INS and one former INS are fixed; tiq fills the TIQ element, so each test chooses
    ''' which identity traits are present.
    ''' </summary>
    Private Function reponse(ByVal tiq As String) As String
        Dim chemin As String = Path.Combine(dossier, "rep.xml")
        File.WriteAllText(chemin,
            "<rep xmlns:r=""http://www.cnamts.fr/INSiResultat""><r:RESULTAT><r:CR><r:CODECR>00</r:CODECR><r:LIBELLECR>OK</r:LIBELLECR></r:CR>" &
            "<r:INDIVIDU><r:INSACTIF><r:IdIndividu><r:NumIdentifiant>2850375115123</r:NumIdentifiant><r:Cle>45</r:Cle></r:IdIndividu><r:OID>1.2.250.1.213.1.4.8</r:OID></r:INSACTIF>" &
            "<r:INSHISTO><r:IdIndividu><r:NumIdentifiant>2850375115999</r:NumIdentifiant><r:Cle>12</r:Cle></r:IdIndividu><r:OID>1.2.250.1.213.1.4.8</r:OID></r:INSHISTO>" &
            "<r:TIQ>" & tiq & "</r:TIQ></r:INDIVIDU></r:RESULTAT></rep>")
        Return chemin
    End Function

    <Fact>
    Public Sub ReponseINS_INSActifHistoriqueEtTraits()
        INSservice.handle_INS_response("", reponse("<r:NomNaissance>MARTIN</r:NomNaissance><r:ListePrenom>MARIE ANNE</r:ListePrenom><r:Sexe>F</r:Sexe><r:DateNaissance>1985-03-12</r:DateNaissance><r:LieuNaissance>75115</r:LieuNaissance>"))
        Dim ins As INDIVIDU_INS = INSservice.ins_assure
        Assert.Equal("00", ins.code)
        ' The expected value is the 13 identifier digits followed by the 2-digit key:
        ' 2850375115123 and 45 give 285037511512345.
        Assert.Equal("285037511512345", ins.NirIndividu)
        ' Two entries: the active INS first, then the former one at index 1.
        Assert.Equal(2, ins.ins_histo.Count)
        Assert.Equal("2850375115999", ins.ins_histo(1).num_identifiant)
        Assert.Equal("MARTIN", ins.nom_naissance)
        ' Without a first name of its own, the first of the list is taken.
        Assert.Equal("MARIE", ins.prenom)
        ' The log lands in the TLSI folder the DossierPatientFactice constructor created under
        ' dossier.
        Assert.True(File.Exists(Path.Combine(dossier, "TLSI", "FisiINS.log")))
    End Sub

    <Fact>
    Public Sub ReponseINS_IdentiteIncompleteRefusee()
        ' This TIQ has no Sexe, ListePrenom or LieuNaissance. Even with code 00, the call must
        ' throw RetourINSException, and its erreur text must name the empty sex.
        Dim ex = Assert.Throws(Of INSservice.RetourINSException)(
            Sub() INSservice.handle_INS_response("", reponse("<r:NomNaissance>MARTIN</r:NomNaissance><r:DateNaissance>1985-03-12</r:DateNaissance>")))
        Assert.Contains("Sexe Vide", ex.erreur)
    End Sub

    ''' <summary>
    ''' INSservice writes the answer into TLSI beside the program (Application.StartupPath) and reads it
    ''' beside its own assembly: one folder in the program, two in the test host, so one is made a link to the other.
    ''' </summary>
    Friend Shared Sub lierTLSI()
        ' The folder beside the program is created first, so the link always has a target.
        Dim tlsi As String = Path.Combine(Application.StartupPath, "TLSI")
        Dim lien As String = Path.Combine(Path.GetDirectoryName(GetType(INSservice).Assembly.Location), "TLSI")
        Directory.CreateDirectory(tlsi)
        ' Does nothing when both paths are the same folder or the link already exists. Otherwise
        ' it calls the ln command and waits, so the link exists before the INS call.
        If tlsi <> lien AndAlso Not Directory.Exists(lien) Then Process.Start("ln", "-s """ & tlsi & """ """ & lien & """").WaitForExit()
    End Sub

    <Fact>
    Public Sub RechercheINS_PraticienEtTraitsEnvoyes_ReponseLue()
        ' A listener in place of the INSi server, at the address the teleservices ini names.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 makes the system pick a free port. The port is read and the listener stopped so
        ' HttpListener can bind the same number.
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim ecoute As New Net.HttpListener()
        ' HttpListener needs the prefix to end in "/". The /lps path written in the ini falls
        ' under this prefix.
        ecoute.Prefixes.Add("http://127.0.0.1:" & port & "/")
        ecoute.Start()
        ' Filled by the server thread through the lambda, and read only after Join.
        Dim requete As String = ""
        Dim serveur As New Threading.Thread(
            Sub()
                ' GetContext blocks until the first request, so this thread answers exactly one
                ' call.
                Dim ctx As Net.HttpListenerContext = ecoute.GetContext()
                requete = New StreamReader(ctx.Request.InputStream).ReadToEnd()
                Dim rep As Byte() = Text.Encoding.UTF8.GetBytes(
                    "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><RECSANSVITALEResponse xmlns=""urn:siram:insi"">" &
                    "<RESULTAT xmlns=""http://www.cnamts.fr/INSiResultat""><CR><CodeCR>00</CodeCR><LibelleCR>OK</LibelleCR></CR><INDIVIDU><INSACTIF><IdIndividu>" &
                    "<NumIdentifiant>2850375115123</NumIdentifiant><Cle>79</Cle></IdIndividu><OID>1.2.250.1.213.1.4.8</OID></INSACTIF><TIQ><NomNaissance>MARTIN</NomNaissance>" &
                    "<ListePrenom>MARIE ANNE</ListePrenom><Sexe>F</Sexe><DateNaissance>1985-03-12</DateNaissance><LieuNaissance>75115</LieuNaissance></TIQ></INDIVIDU></RESULTAT>" &
                    "</RECSANSVITALEResponse></s:Body></s:Envelope>")
                ctx.Response.ContentType = "text/xml; charset=utf-8"
                ctx.Response.OutputStream.Write(rep, 0, rep.Length)
                ctx.Response.Close()
            End Sub)
        serveur.Start()
        ' The folder already exists because DossierPatientFactice made it. The ICIR key under
        ' [urlServices] gives the address of the listener above.
        structures_publiques_generales.tcecini = Path.Combine(dossier, "tcsoin.ini")
        File.WriteAllText(structures_publiques_generales.tcecini, "[urlServices]" & vbLf & "ICIR=http://127.0.0.1:" & port & "/lps" & vbLf)
        structures_publiques_generales.nomApplication = "IXRANIX"
        ServiceCommon.type_Id_National = "8"
        ServiceCommon.id_National = "10001234567"
        lierTLSI()
        ' Both flags are set only for this call and reset in Finally, so later tests see them off
        ' even if the call throws.
        INSservice.verificationSeulementSansInterface = True
        INSservice.forcerAppelDuService = True
        Try
            accesINS.appelINS_preparation("1", "MARTIN", "MARIE ANNE", "12/03/1985", "F", "75115")
            ' Waits at most 5 seconds for the server thread, so requete is complete before the
            ' assertions read it.
            serveur.Join(5000)
        Finally
            ecoute.Close()
            INSservice.verificationSeulementSansInterface = False
            INSservice.forcerAppelDuService = False
        End Try
        Assert.Contains("810001234567", requete)
        For Each trait In {"MARTIN", "MARIE", "1985-03-12", "75115"}
            Assert.Contains(trait, requete)
        Next
        Assert.Equal("00", INSservice.ins_assure.code)
        ' 2850375115123 joined with key 79.
        Assert.Equal("285037511512379", INSservice.ins_assure.NirIndividu)
        Assert.Equal("MARIE ANNE", INSservice.ins_assure.prenoms)
    End Sub

    <Fact>
    Public Sub RechercheINS_NirDeQuatorzeChiffres_ErreurRemonteeAAppelant()
        ' The record's number typed with one digit of its key: the key can't be cut from it.
        ServiceCommon.NIR_Assure = "18507123456786"
        ServiceCommon.Cle_NIR_Assure = ""
        structures_publiques_generales.nomApplication = "IXRANIX"
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() accesINS.appelINS_preparation("1", "MARTIN", "MARIE", "12/03/1985", "F"))
    End Sub

End Class
