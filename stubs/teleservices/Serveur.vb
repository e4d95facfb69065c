' Stand-in for the outside servers of the health-insurance teleservices and of the health directory,
' which can't be had here: the INSi identity search (ICIR) and check (IDIR), the ePrescription create
' and search (EPRESC), and the directory lookups of accesMSSante (GET <annuaireUrl>/mssante?nom= / ?id=,
' answered as "id;nom;prenom;mail;adresse;cp;ville;spécialité;titre;tel;tel2" lines). An HttpListener on 127.0.0.1, at the port the shipped ini
' names ([urlServices], [MsSante] annuaireUrl). Requests are read by their elements' local names;
' the answers are computed from the data file (donnees.txt: identities and professionals) and from
' the state file, where the ePrescriptions it was sent are kept.
'   mono ServeurTeleservices.exe [port] [data file] [state file]
Imports System.IO
Imports System.Net
Imports System.Text

Module Serveur

    Private ReadOnly NS_INSI As XNamespace = "urn:siram:insi"
    Private ReadOnly NS_RESULTAT As XNamespace = "http://www.cnamts.fr/INSiResultat"
    Private ReadOnly NS_EPRESC As XNamespace = "urn:siram:eprescription"
    Private ReadOnly identites As New List(Of String())
    Private ReadOnly professionnels As New List(Of String())
    Private fichierEtat As String

    Sub Main(ByVal args As String())
        Dim port As String = If(args.Length > 0, args(0), "8091")
        Dim donnees As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "donnees.txt"))
        fichierEtat = If(args.Length > 2, args(2), "eprescriptions.xml")
        For Each ligne As String In File.ReadAllLines(donnees, Encoding.UTF8)
            Dim c As String() = ligne.Split(";"c)
            If c(0) = "identite" Then identites.Add(c)
            If c(0) = "ps" Then professionnels.Add(c)
        Next
        Dim ecoute As New HttpListener()
        ecoute.Prefixes.Add("http://127.0.0.1:" & port & "/")
        ecoute.Start()
        Console.WriteLine("ServeurTeleservices : http://127.0.0.1:" & port & "/")
        While True
            Dim ctx As HttpListenerContext = ecoute.GetContext()
            Try
                repondre(ctx)
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
                envoyer(ctx, 500, "text/plain", ex.Message)
            End Try
        End While
    End Sub

    Private Sub envoyer(ByVal ctx As HttpListenerContext, ByVal statut As Integer, ByVal type As String, ByVal texte As String)
        Dim octets As Byte() = Encoding.UTF8.GetBytes(texte)
        ctx.Response.StatusCode = statut
        ctx.Response.ContentType = type
        ctx.Response.ContentLength64 = octets.Length
        ' Each answer closes its connection: Mono's WCF client, reusing a kept-alive one, now and then waits out its
        ' minute for an answer already sent.
        ctx.Response.KeepAlive = False
        ctx.Response.OutputStream.Write(octets, 0, octets.Length)
        ctx.Response.Close()
    End Sub

    Private Function premier(ByVal e As XElement, ByVal nom As String) As XElement
        Return e.DescendantsAndSelf().FirstOrDefault(Function(x) x.Name.LocalName = nom)
    End Function

    Private Function valeur(ByVal e As XElement, ByVal nom As String) As String
        Dim x As XElement = If(e Is Nothing, Nothing, premier(e, nom))
        Return If(x Is Nothing, "", x.Value.Trim())
    End Function

    Private Function egal(ByVal a As String, ByVal b As String) As Boolean
        Return String.Equals(a.Trim(), b.Trim(), StringComparison.OrdinalIgnoreCase)
    End Function

    ' Birth dates compared as their digits (the clients send yyyy-MM-dd, the card yyyyMMdd).
    Private Function chiffres(ByVal d As String) As String
        Return New String(d.Where(Function(c) Char.IsDigit(c)).Take(8).ToArray())
    End Function

    ' The first names sent are the first of the identity's list.
    Private Function prenomsCommencent(ByVal liste As String, ByVal envoyes As String) As Boolean
        Return envoyes.Length > 0 AndAlso (liste & " ").StartsWith(envoyes.Trim() & " ", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub repondre(ByVal ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        If req.HttpMethod = "GET" Then
            ' Directory: professionals by identifier (the RPPS, or 8 and the RPPS), or whose "name first-name" starts with the text.
            Dim id As String = req.QueryString("id"), nom As String = req.QueryString("nom")
            Dim lignes As New StringBuilder()
            For Each p As String() In professionnels
                If (id IsNot Nothing AndAlso (p(1) = id.Trim() OrElse "8" & p(1) = id.Trim())) OrElse (nom IsNot Nothing AndAlso nom.Trim().Length > 0 AndAlso (p(2) & " " & p(3)).StartsWith(nom.Trim(), StringComparison.OrdinalIgnoreCase)) Then
                    lignes.Append(String.Join(";", p.Skip(1))).Append(vbLf)
                End If
            Next
            Console.WriteLine("annuaire " & req.Url.Query & " -> " & lignes.ToString().Replace(vbLf, " | "))
            envoyer(ctx, 200, "text/plain; charset=utf-8", lignes.ToString())
            Return
        End If
        Dim texte As String
        Using r As New StreamReader(req.InputStream, Encoding.UTF8)
            texte = r.ReadToEnd()
        End Using
        Dim enveloppe As XElement = XElement.Parse(texte)
        Dim soap As XNamespace = enveloppe.Name.Namespace
        Dim corps As XElement = enveloppe.Elements().First(Function(e) e.Name.LocalName = "Body").Elements().First()
        Console.WriteLine("requête " & corps.Name.LocalName & " de " & valeur(enveloppe, "Emetteur") & " : " & corps.ToString(SaveOptions.DisableFormatting))
        Dim reponse As XElement = Nothing
        If valeur(enveloppe, "Emetteur").Length = 0 Then
            reponse = faute(soap, "Emetteur absent : le professionnel de santé n'est pas identifié")
        Else
            Select Case corps.Name.LocalName
                Case "RECSANSVITALE"
                    reponse = New XElement(NS_INSI + "RECSANSVITALEResponse", resultat(identites.Where(
                        Function(i) egal(i(6), valeur(corps, "NomNaissance")) AndAlso prenomsCommencent(i(7), valeur(corps, "Prenom")) AndAlso egal(i(8), valeur(corps, "Sexe")) AndAlso
                            chiffres(i(9)) = chiffres(valeur(corps, "DateNaissance")) AndAlso (valeur(corps, "LieuNaissance").Length = 0 OrElse i(10) = valeur(corps, "LieuNaissance"))).ToList()))
                Case "RECVITALE"
                    Dim nir As String = valeur(premier(corps, "MatriculeIndividu"), "NumIdentifiant")
                    reponse = New XElement(NS_INSI + "RECVITALEResponse", resultat(identites.Where(
                        Function(i) i(1) = nir AndAlso (valeur(corps, "DateNaissance").Length = 0 OrElse chiffres(i(9)) = chiffres(valeur(corps, "DateNaissance")))).ToList()))
                Case "VERIFINS"
                    reponse = New XElement(NS_INSI + "VERIFINSResponse", verifier(corps))
                Case "SE_CREEREPRESCR"
                    reponse = creer(corps)
                Case "SE_RECHEPRESCR"
                    reponse = rechercher(corps)
                Case Else
                    reponse = faute(soap, "Requête inconnue : " & corps.Name.LocalName)
            End Select
        End If
        Dim rep As New XElement(soap + "Envelope", New XElement(soap + "Body", reponse))
        Console.WriteLine("réponse : " & reponse.ToString(SaveOptions.DisableFormatting))
        envoyer(ctx, If(reponse.Name.LocalName = "Fault", 500, 200), "text/xml; charset=utf-8", rep.ToString(SaveOptions.DisableFormatting))
    End Sub

    Private Function faute(ByVal soap As XNamespace, ByVal message As String) As XElement
        Return New XElement(soap + "Fault", New XElement("faultcode", "s:Client"), New XElement("faultstring", message))
    End Function

    ' INSi search answer: no identity 01, one 00 with the individual, several 02.
    Private Function resultat(ByVal trouves As List(Of String())) As XElement
        Dim ns As XNamespace = NS_RESULTAT
        Dim code As String = If(trouves.Count = 0, "01", If(trouves.Count = 1, "00", "02"))
        Dim libelle As String = If(trouves.Count = 0, "Aucune identité trouvée", If(trouves.Count = 1, "OK", "Plusieurs identités trouvées"))
        Dim r As New XElement(ns + "RESULTAT", New XElement(ns + "CR", New XElement(ns + "CodeCR", code), New XElement(ns + "LibelleCR", libelle)))
        If trouves.Count = 1 Then
            Dim i As String() = trouves(0)
            r.Add(New XElement(ns + "INDIVIDU",
                New XElement(ns + "INSACTIF", New XElement(ns + "IdIndividu", New XElement(ns + "NumIdentifiant", i(3)), New XElement(ns + "Cle", i(4))), New XElement(ns + "OID", i(5))),
                New XElement(ns + "TIQ", New XElement(ns + "NomNaissance", i(6)), New XElement(ns + "Prenom", i(7).Split(" "c)(0)), New XElement(ns + "ListePrenom", i(7)),
                    New XElement(ns + "Sexe", i(8)), New XElement(ns + "DateNaissance", i(9)), New XElement(ns + "LieuNaissance", i(10)))))
        End If
        Return r
    End Function

    ' INSi check: the INS and the traits equal to an identity 00; an unknown INS 01; other traits 02.
    Private Function verifier(ByVal corps As XElement) As XElement
        Dim ins As XElement = premier(corps, "INSFourni"), traits As XElement = premier(corps, "TraitsIdentiteIndividu")
        Dim connue As String() = identites.FirstOrDefault(Function(i) i(3) = valeur(ins, "NumIdentifiant") AndAlso (valeur(ins, "Cle").Length = 0 OrElse i(4) = valeur(ins, "Cle")))
        Dim code As String = "01", libelle As String = "Aucune identité ne correspond à l'INS fourni"
        If connue IsNot Nothing Then
            If egal(connue(6), valeur(traits, "NomNaissance")) AndAlso prenomsCommencent(connue(7), valeur(traits, "ListePrenom")) AndAlso egal(connue(8), valeur(traits, "Sexe")) AndAlso
                    chiffres(connue(9)) = chiffres(valeur(traits, "DateNaissance")) Then
                code = "00" : libelle = "OK"
            Else
                code = "02" : libelle = "Les traits d'identité ne correspondent pas à l'INS fourni"
            End If
        End If
        Return New XElement(NS_INSI + "CrUnitaire", New XElement(NS_INSI + "CR", New XElement(NS_INSI + "Code", code), New XElement(NS_INSI + "Libelle", libelle)))
    End Function

    Private Function etat() As XElement
        If File.Exists(fichierEtat) Then Return XElement.Load(fichierEtat)
        Return New XElement("eprescriptions")
    End Function

    ' An element and its children, in the ePrescription namespace.
    Private Function dansEPresc(ByVal e As XElement) As XElement
        If Not e.HasElements Then Return New XElement(NS_EPRESC + e.Name.LocalName, e.Value)
        Return New XElement(NS_EPRESC + e.Name.LocalName, e.Elements().Select(Function(x) dansEPresc(x)))
    End Function

    ' ePrescription create: kept with its number of 18 digits, the day's date (yyyyMMdd) and a sequence.
    Private Function creer(ByVal corps As XElement) As XElement
        Dim tout As XElement = etat()
        Dim jour As String = Date.Today.ToString("yyyyMMdd")
        Dim numero As String = jour & (tout.Elements().Count(Function(x) valeur(x, "Numero").StartsWith(jour)) + 1).ToString("0000000000")
        Dim p As XElement = dansEPresc(corps)
        Dim presc As XElement = premier(p, "PRESCRIPTION")
        If presc Is Nothing Then
            presc = New XElement(NS_EPRESC + "PRESCRIPTION")
            p.Add(presc)
        End If
        presc.SetElementValue(NS_EPRESC + "Numero", numero)
        tout.Add(p)
        tout.Save(fichierEtat)
        Return New XElement(NS_EPRESC + "SE_REPCREEREPRESCR", New XElement(NS_EPRESC + "Numero", numero), New XElement(NS_EPRESC + "Code", "00"), New XElement(NS_EPRESC + "Libelle", "ePrescription enregistrée"))
    End Function

    ' ePrescription search: the kept ones of the type, between the dates, of the patient's NIR when given.
    Private Function rechercher(ByVal corps As XElement) As XElement
        Dim type As String = valeur(corps, "TypePrescription"), debut As String = chiffres(valeur(corps, "DateDebut")), fin As String = chiffres(valeur(corps, "DateFin"))
        Dim nir As String = valeur(premier(corps, "PATIENT"), "NumNIR")
        If nir.Length = 0 Then nir = valeur(premier(corps, "PATIENT"), "NumNIROD")
        Dim rep As New XElement(NS_EPRESC + "SE_REPRECHEPRESCR")
        For Each p As XElement In etat().Elements()
            Dim d As String = chiffres(valeur(premier(p, "PRESCRIPTION"), "DatePrescription"))
            If (type.Length = 0 OrElse egal(type, valeur(premier(p, "PRESCRIPTION"), "Type"))) AndAlso (debut.Length = 0 OrElse d >= debut) AndAlso (fin.Length = 0 OrElse d <= fin) AndAlso
                    (nir.Length = 0 OrElse nir = valeur(premier(p, "PATIENT"), "NumNIR")) Then
                rep.Add(New XElement(NS_EPRESC + "ARRECHEPRESCR", premier(p, "PATIENT"), premier(p, "PRESCRIPTION")))
            End If
        Next
        Return rep
    End Function

End Module
