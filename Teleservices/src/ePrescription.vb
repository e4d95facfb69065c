Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' ePrescription (the prescription recorded with the health insurance and read back by the
''' pharmacy or lab) and its helpers: the image of the prescription's code inserted in the RTF
''' document.
''' </summary>
Public Module ePrescription

    ''' <summary>
    ''' RTF picture group showing image at width x height points (PNG data: a picture RTF readers
    ''' and printers take).
    ''' </summary>
    Public Function InsertWmfImage(ByVal image As Image, ByVal width As Single, ByVal height As Single) As String
        If image Is Nothing Then Return ""
        Dim octets As Byte()
        Using ms As New MemoryStream()
            image.Save(ms, ImageFormat.Png)
            octets = ms.ToArray()
        End Using
        Dim sb As New System.Text.StringBuilder
        sb.Append("{\pict\pngblip")
        sb.Append("\picw" & image.Width & "\pich" & image.Height)
        sb.Append("\picwgoal" & CInt(width * 20) & "\pichgoal" & CInt(height * 20) & " ")
        For i As Integer = 0 To octets.Length - 1
            sb.Append(octets(i).ToString("x2"))
            If (i + 1) Mod 64 = 0 Then sb.Append(vbCrLf)
        Next
        sb.Append("}")
        Return sb.ToString()
    End Function


    Public Enum statutEPrescType
        Aucun = 0
        EnCours = 1
        Fini = 2
        Erreur = 3
    End Enum

    ''' <summary>Patient of the last prescription found.</summary>
    Public Class retourEPrescription
        Public nom As String = ""
        Public prenom As String = ""
        Public dnaiss As String = ""
    End Class

    ''' <summary>Folder of the program (logs go to its TLSI subfolder).</summary>
    Public basePath As String = Application.StartupPath
    ''' <summary>Number of the prescription last recorded ("" when none).</summary>
    Public identifiantUniqueEPrescription As String = ""
    Public statutEPresc As statutEPrescType = statutEPrescType.Aucun
    Public ePrescThread As Threading.Thread = Nothing
    Public RetourEpresc As New retourEPrescription
    ''' <summary>Pharmacies that take ePrescriptions, by name (loaded once by chargerPharmacies).</summary>
    Public listeAdressesPharmacies As Dictionary(Of String, DMPLibrary.Tools.CDAReader.annuaireSante) = Nothing

    ''' <summary>
    ''' Adds a line to TLSI/FisiEPrescription.log: date;type;action;code;message.
    ''' </summary>
    Public Sub logEPrescription(ByVal message As String, ByVal typePrescription As String, ByVal action As String, ByVal code As String)
        Try
            Dim dossier As String = Path.Combine(basePath, "TLSI")
            If Not Directory.Exists(dossier) Then Directory.CreateDirectory(dossier)
            File.AppendAllText(Path.Combine(dossier, "FisiEPrescription.log"), Format(Now, "dd/MM/yyyy;HH:mm:ss") & ";" & typePrescription & ";" & action & ";" & code & ";" & message.Replace(vbCrLf, " ") & vbCrLf)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The date written in a prescription number: its first run of 8 digits read as yyyyMMdd, else
    ''' its first run of 6 digits read as yyMMdd; Date.MinValue when there is none.
    ''' </summary>
    Public Function getDateDeIdentifiantEPrescription(ByVal numero As String) As Date
        Dim s As String = fonctionsCommunes.videsinothing(numero)
        Dim d As Date
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(s, "\d{8}")
            If Date.TryParseExact(m.Value, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Next
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(s, "\d{6}")
            If Date.TryParseExact(m.Value, "yyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Next
        Return Date.MinValue
    End Function

    ''' <summary>
    ''' Colour of a prescription in the lists, by its kind (first letter of its number).
    ''' </summary>
    Public Function color_motif(ByVal motif As String) As Color
        Dim palette As Color() = {Color.Black, Color.DarkBlue, Color.DarkGreen, Color.DarkRed, Color.DarkOrange, Color.Purple}
        Dim s As String = fonctionsCommunes.videsinothing(motif)
        If s.Length = 0 Then Return Color.Black
        Return palette(AscW(Char.ToUpper(s(0))) Mod palette.Length)
    End Function

    ''' <summary>
    ''' Professionals with this RPPS number, from the health directory.
    ''' </summary>
    Public Function getInfosPSIdent(ByVal rpps As String) As List(Of DMPLibrary.Tools.CDAReader.annuaireSante)
        Return accesMSSante.rechercherMailsMedecinParId(rpps)
    End Function

    ''' <summary>
    ''' The pharmacies of the resources file ressources/pharmacies.csv (name;address;postal code;town;MSSanté address).
    ''' </summary>
    Public Function chargerPharmacies() As Dictionary(Of String, DMPLibrary.Tools.CDAReader.annuaireSante)
        Dim res As New Dictionary(Of String, DMPLibrary.Tools.CDAReader.annuaireSante)
        Dim fichier As String = Path.Combine(CommonServices.cheminRessourcesApplication, "ressources", "pharmacies.csv")
        If Not File.Exists(fichier) Then Return res
        For Each ligne As String In File.ReadAllLines(fichier, System.Text.Encoding.UTF8)
            Dim c As String() = ligne.Split(";"c)
            If c.Length < 5 OrElse c(0).Trim().Length = 0 OrElse res.ContainsKey(c(0).Trim()) Then Continue For
            Dim a As New DMPLibrary.Tools.CDAReader.annuaireSante
            a.raisonSociale = c(0).Trim()
            a.rue = c(1).Trim()
            a.cp = c(2).Trim()
            a.ville = c(3).Trim()
            a.mailMsSante = c(4).Trim()
            res.Add(a.raisonSociale, a)
        Next
        Return res
    End Function

    Private Function preparerAppel(ByVal client As ePrescriptionService.EPrescriptionServiceClient, ByRef lps As ContexteLPS, ByRef bam As ContexteBAM) As Boolean
        Dim identifiant As String = ServiceCommon.identifiant_Type & ServiceCommon.cle_Identifiant_Type
        If Not ServiceCommon.common_service_initialization(False, identifiant, ServiceCommon.Code_specialite, ServiceCommon.type_Id_National & ServiceCommon.id_National,
                                                           ServiceCommon.numserie.PadLeft(12, "0"c), ServiceCommon.compteur, structures_publiques_cartevitale.G_resCPS,
                                                           structures_publiques_cartevitale.G_resVitale, client.Endpoint, "", "") Then Return False
        lps = ServiceCommon.CreateContexteLPS(ServiceCommon.type_Id_National & ServiceCommon.id_National, structures_publiques_generales.nomApplication, structures_publiques_generales.nomApplication, "1.00", My.Application.Info.Version.ToString())
        bam = ServiceCommon.Create_Bam(ServiceCommon.type_Id_National & ServiceCommon.id_National, True)
        Return True
    End Function

    ''' <summary>
    ''' Records the prescription in the background: statutEPresc is EnCours until the answer,
    ''' then Fini with identifiantUniqueEPrescription set, or Erreur.
    ''' </summary>
    Public Sub AppelerCreerEPrescription(ByVal datePrescription As Date, ByVal parent As Form, ByVal prescription As ePrescriptionService.SE_CREEREPRESCR_SE_CREEREPRESCR)
        statutEPresc = statutEPrescType.EnCours
        identifiantUniqueEPrescription = ""
        ePrescThread = New Threading.Thread(
            Sub()
                Try
                    Dim client As New ePrescriptionService.EPrescriptionServiceClient()
                    Dim lps As ContexteLPS = Nothing
                    Dim bam As ContexteBAM = Nothing
                    If Not preparerAppel(client, lps, bam) Then
                        statutEPresc = statutEPrescType.Erreur
                        Return
                    End If
                    Dim req As New ePrescriptionService.creerEPrescriptionRequest
                    req.ContexteLPS = lps
                    req.ContexteBAM = bam
                    req.MessageID = ServiceCommon.CreateMessageID()
                    req.SE_CREEREPRESCR = prescription
                    ServiceCommon.SerializeToFile(Path.Combine(basePath, "TLSI", "testEPrescription.xml"), prescription, "urn:siram:eprescription")
                    Dim rep = client.creerEPrescription(req)
                    If rep.SE_REPCREEREPRESCR IsNot Nothing AndAlso Not String.IsNullOrEmpty(rep.SE_REPCREEREPRESCR.Numero) Then
                        identifiantUniqueEPrescription = rep.SE_REPCREEREPRESCR.Numero
                        logEPrescription("Prescription " & identifiantUniqueEPrescription & " du " & datePrescription.ToString("dd/MM/yyyy"), "PRODUITS_SANTE", "creer", "OK")
                        statutEPresc = statutEPrescType.Fini
                    Else
                        logEPrescription(If(rep.SE_REPCREEREPRESCR Is Nothing, "", rep.SE_REPCREEREPRESCR.Libelle), "PRODUITS_SANTE", "creer", If(rep.SE_REPCREEREPRESCR Is Nothing, "", rep.SE_REPCREEREPRESCR.Code))
                        statutEPresc = statutEPrescType.Erreur
                    End If
                Catch ex As Exception
                    logEPrescription(ex.Message, "PRODUITS_SANTE", "creer", "PR_AUT")
                    statutEPresc = statutEPrescType.Erreur
                End Try
            End Sub)
        ePrescThread.IsBackground = True
        ePrescThread.Start()
    End Sub

    ''' <summary>
    ''' Prescriptions of this kind (and sub-kind) between the two dates, for the current patient
    ''' when parPatient, else for the card holder. RetourEpresc gets the patient of the last one.
    ''' </summary>
    Public Function rechercherEprescription(ByVal typePrescription As String, ByVal typeDate As String, ByVal dateDebut As Date, ByVal dateFin As Date,
                                            ByVal nonLues As Boolean, ByVal parPatient As Boolean, ByVal sousType As String) As ePrescriptionService.ARRECHEPRESCR()
        Dim client As New ePrescriptionService.EPrescriptionServiceClient()
        Dim lps As ContexteLPS = Nothing
        Dim bam As ContexteBAM = Nothing
        If Not preparerAppel(client, lps, bam) Then Return Nothing
        Dim req As New ePrescriptionService.rechercherEPrescriptionRequest
        req.ContexteLPS = lps
        req.ContexteBAM = bam
        req.MessageID = ServiceCommon.CreateMessageID()
        req.SE_RECHEPRESCR = New ePrescriptionService.SE_RECHEPRESCR With {
            .TypePrescription = typePrescription, .TypeDate = typeDate, .SousType = sousType,
            .DateDebut = dateDebut.ToString("yyyy-MM-dd"), .DateFin = dateFin.ToString("yyyy-MM-dd")}
        If parPatient Then
            req.SE_RECHEPRESCR.PATIENT = New ePrescriptionService.PATIENT_EPRESCR With {
                .NumNIR = ServiceCommon.NIR_Beneficiaire, .NumNIROD = ServiceCommon.NIR_Assure, .Rang = ServiceCommon.rang,
                .DateNai = ServiceCommon.GetDateText_YYYY_MM_DD_FromXMLDate(ServiceCommon.Date_Naissance)}
        End If
        Dim rep = client.rechercherEPrescription(req)
        Dim res As ePrescriptionService.ARRECHEPRESCR() = If(rep.SE_REPRECHEPRESCR Is Nothing, Nothing, rep.SE_REPRECHEPRESCR.Prescriptions)
        If res IsNot Nothing AndAlso res.Length > 0 AndAlso res(res.Length - 1).PATIENT IsNot Nothing Then
            Dim p = res(res.Length - 1).PATIENT
            RetourEpresc = New retourEPrescription With {.nom = fonctionsCommunes.videsinothing(p.Nom), .prenom = fonctionsCommunes.videsinothing(p.Prenom), .dnaiss = accesAdr.getDateText_DD_MM_YYYY_FromXMLDate(p.DateNai)}
        End If
        Return res
    End Function

End Module
