' Talks to a remote tele-expertise JSON API over HTTP. Every request goes through
' callRofimFunction, which adds the accept and key headers and a JSON body, and callers reach it
' through callRofimFunctionSync, which blocks until the reply text is ready. Remote patients are
' keyed on identgene sent as ipp, with names, sex, birth date and insurance number taken from the
' current patient record by creerPatientBase. creerTeleExpertise gets a patient id from
' creerPatient, which searches before creating, then posts the expertise and attaches a file to it
' with sendDoc. Failures are detected by looking for the word error in the raw reply and are shown
' in a message box before the method returns early.
Imports System.Net.Http
Imports System.Text
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Threading.Tasks
Imports Teleservices

Module mRofim
    ''' <summary>
    ''' Endpoint paths are appended to this prefix; creerTeleExpertiseDraft and sendDoc write the
    ''' same prefix out in full.
    ''' </summary>
    Private Const baseUrlRofim As String = "https://api.preprod.rofim.doctor/services/interoperability/"

    Private attenteAdr As Boolean = True

    ''' <summary>
    ''' The async call runs on a thread-pool task and the caller's thread waits on it. Because of
    ''' Task.Run, the awaits inside callRofimFunction do not need the caller's synchronization
    ''' context, which a direct Wait from the UI thread would hold.
    ''' </summary>
    Public Function callRofimFunctionSync(url As String, method As HttpMethod, Optional additionalHeaders As Dictionary(Of String, String) = Nothing, Optional additionalParameters As Dictionary(Of String, String) = Nothing) As String
        Dim resultTask As Task(Of String) = Task.Run(Function() callRofimFunction(url, method, additionalHeaders, additionalParameters))
        resultTask.Wait()
        Return resultTask.Result
    End Function

    ''' <summary>
    ''' Asks for billable teleconsultations between the fixed start date in from and today, both
    ''' formatted yyyy-MM-dd in the query string. For a GET, callRofimFunction sends no body, so the
    ''' parameter dictionary has no effect.
    ''' </summary>
    Public Sub trouverTeleConsultations()
        Dim additionalHeaders As New Dictionary(Of String, String)()
        Dim additionalParameters As New Dictionary(Of String, String)()
        Dim from As New Date(2024, 1, 1)
        Dim to_ As Date = Date.Now
        Dim apiResponse As String = callRofimFunctionSync(baseUrlRofim + "tc/billable?from=" + from.ToString("yyyy-MM-dd") + "&to=" + to_.ToString("yyyy-MM-dd"), HttpMethod.Get, additionalHeaders, additionalParameters)
        Dim liste As List(Of Dictionary(Of String, String)) = mJsonUtil.decodeJSONListe(apiResponse)
    End Sub


    ''' <summary>
    ''' Property names must match the JSON field names exactly, because System.Text.Json matches
    ''' names case-sensitively by default.
    ''' </summary>
    Public Class AddressRofim
        Public Property street As String

        Public Property city As String

        Public Property zipCode As String

        Public Property country As String

        Public Property fullAddress As String
    End Class

    Public Class PatientRofim
        Public Property id As String

        Public Property firstName As String

        Public Property lastName As String

        Public Property birthDate As String

        Public Property gender As String

        Public Property address As AddressRofim

        Public Property nss As String

        Public Property ipp As String
    End Class

    Public Class DoctorRofim
        Public Property rpps As String

        Public Property id As String

        Public Property firstName As String

        Public Property lastName As String

        Public Property billingId As String
    End Class

    ''' <summary>
    ''' Deserialization target in creerTeleExpertise. Nested patient and doctor objects fill the
    ''' classes above, and fields missing from the reply stay Nothing.
    ''' </summary>
    Public Class TeleExpertise
        Public Property id As String

        Public Property title As String

        Public Property description As String

        Public Property patient As PatientRofim

        Public Property requestingDoctor As DoctorRofim

        Public Property requestedDoctor As DoctorRofim

        Public Property resolvedBy As String

        Public Property status As String

        Public Property createdAt As String

    End Class

    ''' <summary>
    ''' Uses the same date window as trouverTeleConsultations, but queries the expertise list
    ''' endpoint.
    ''' </summary>
    Public Function trouverTeleexpertises() As List(Of Dictionary(Of String, String))
        Dim additionalHeaders As New Dictionary(Of String, String)()
        Dim additionalParameters As New Dictionary(Of String, String)()
        Dim from As New Date(2024, 1, 1)
        Dim to_ As Date = Date.Now
        Dim apiResponse As String = callRofimFunctionSync(baseUrlRofim + "te?from=" + from.ToString("yyyy-MM-dd") + "&to=" + to_.ToString("yyyy-MM-dd"), HttpMethod.Get, additionalHeaders, additionalParameters)
        Dim liste As List(Of Dictionary(Of String, String)) = mJsonUtil.decodeJSONListe(apiResponse)

    End Function

    ''' <summary>
    ''' Searches for the remote patient whose ipp equals identgene. It returns the id of the first
    ''' match, or an empty string when the list is empty, which creerPatient treats as "not found".
    ''' </summary>
    Public Function trouverPatient() As String
        Dim additionalHeaders As New Dictionary(Of String, String)()
        Dim additionalParameters As New Dictionary(Of String, String)()

        Dim query As String = "patient?"
        query &= "ipp=" & identgene


        Dim apiResponse As String = callRofimFunctionSync(baseUrlRofim & query, HttpMethod.Get, additionalHeaders, additionalParameters)
        ' The error test is a case-sensitive substring search on the raw body.
        If apiResponse.Contains("error") Then
            MsgBox(apiResponse)
            Return False
        End If
        Dim liste As List(Of Dictionary(Of String, String)) = mJsonUtil.decodeJSONListe(apiResponse)
        If liste.Count > 0 Then Return liste(0)("id")
        Return ""
    End Function

    ''' <summary>
    ''' Sends the fixed title and description plus the patient fields to the draft endpoint, then
    ''' attaches the fixed document to the id in the reply.
    ''' </summary>
    Public Function creerTeleExpertiseDraft() As Dictionary(Of String, String)

        Dim inf As structures_publiques_cartevitale.donnpatass = teleservices_librairie.getInfosPatientCourant()
        If Not inf Is Nothing Then

            Dim additionalHeaders As New Dictionary(Of String, String)()
            Dim additionalParameters As New Dictionary(Of String, String)()

            additionalParameters.Add("title", "titre")
            additionalParameters.Add("description", "description")

            creerPatientBase(additionalParameters, inf)

            Dim apiResponse As String = callRofimFunctionSync("https://api.preprod.rofim.doctor/services/interoperability/te/draft-request", HttpMethod.Post, additionalHeaders, additionalParameters)
            ' This check upper-cases the reply first, so error in any letter case counts as a
            ' failure here.
            If apiResponse.ToUpper.Contains("ERROR") Then
                MsgBox(apiResponse)
                Return Nothing
            End If

            MsgBox("TéléExpertise créé avec succès" & vbCrLf & apiResponse)


            ' The reply is read as a flat map of strings; a number or nested object anywhere in it
            ' makes Deserialize throw.
            Dim TeleExpertise1 As Dictionary(Of String, String) = JsonSerializer.Deserialize(Of Dictionary(Of String, String))(apiResponse)



            sendDoc(TeleExpertise1("id"), "C:\Users\utilisateur\OneDrive\Bureau\CDC_FR_232v3_Nouveaux_codes_prestation_examens_obligatoires_enfants.pdf")

            Return TeleExpertise1

        End If


        Return Nothing
    End Function

    ''' <summary>
    ''' Reads the whole file, base64-encodes it and posts it with its file name and the MIME type
    ''' derived from its extension. Base64 turns every 3 bytes into 4 characters, so a 300 KB file
    ''' becomes about 400 KB of JSON text. A missing or locked file throws from File.Open before any
    ''' request is sent.
    ''' </summary>
    Public Function sendDoc(idTeleExpertise As String, filePath As String) As Boolean
        Dim additionalHeaders As New Dictionary(Of String, String)()
        Dim additionalParameters As New Dictionary(Of String, String)()
        Dim filestream = System.IO.File.Open(filePath, IO.FileMode.Open, IO.FileAccess.Read)
        Dim file_bytes() As Byte = StreamUtil.GetBytesFromStream(filestream)
        filestream.Close()



        additionalParameters.Add("fileName", IO.Path.GetFileName(filePath))
        additionalParameters.Add("doc", Convert.ToBase64String(file_bytes))
        additionalParameters.Add("mime", DMPLibrary.ServicesDMP.XDSDocumentBaseService.getTypeFromExtension(IO.Path.GetExtension(filePath)))

        Dim apiResponse As String = callRofimFunctionSync("https://api.preprod.rofim.doctor/services/interoperability/te/" & idTeleExpertise & "/files", HttpMethod.Post, additionalHeaders, additionalParameters)
        If apiResponse.Contains("error") Then
            MsgBox(apiResponse)
            Return False
        End If
        MsgBox("Document envoyé avec succès" & vbCrLf & apiResponse)
        Return True

    End Function


    ''' <summary>
    ''' An empty id from creerPatient, whether from a failed search or a failed creation, stops here
    ''' with an empty result.
    ''' </summary>
    Public Function creerTeleExpertise() As String

        Dim idpatient As String = creerPatient()

        If idpatient.Length = 0 Then Return ""

        Dim inf As structures_publiques_cartevitale.donnpatass = teleservices_librairie.getInfosPatientCourant()

        Dim praticien = teleservices_librairie.getInfosPraticienCourant

        If Not inf Is Nothing Then

            Dim additionalHeaders As New Dictionary(Of String, String)()
            Dim additionalParameters As New Dictionary(Of String, String)()

            additionalParameters.Add("patientId", idpatient)
            ' The doctor references are JSON text built by hand, in the shape
            ' {"doctorRpps":"<value>"}. Both requesting and requested use the current
            ' practitioner's RPPS.
            additionalParameters.Add("requesting", "{" & Chr(34) & "doctorRpps" & Chr(34) & ":" & Chr(34) & praticien.rppsPs & Chr(34) & "}")
            additionalParameters.Add("requested", "{" & Chr(34) & "doctorRpps" & Chr(34) & ":" & Chr(34) & praticien.rppsPs & Chr(34) & "}")
            additionalParameters.Add("title", "titre")
            additionalParameters.Add("description", "description")
            additionalParameters.Add("status", "draft")

            Dim apiResponse As String = callRofimFunctionSync(baseUrlRofim + "te", HttpMethod.Post, additionalHeaders, additionalParameters)

            If apiResponse.Contains("error") Then
                MsgBox(apiResponse)
                Return ""
            End If
            MsgBox("TéléExpertise créé avec succès" & vbCrLf & apiResponse)

            ' The id of the new expertise is read from the typed reply and used for the file
            ' upload and the return value.
            Dim TeleExpertise1 As TeleExpertise = JsonSerializer.Deserialize(Of TeleExpertise)(apiResponse)

            sendDoc(TeleExpertise1.id, "C:\Users\utilisateur\OneDrive\Bureau\CDC_FR_232v3_Nouveaux_codes_prestation_examens_obligatoires_enfants.pdf")

            Return TeleExpertise1.id

        End If
        Return ""
    End Function

    ''' <summary>
    ''' Adds the patient fields shared by patient creation and draft creation. Dictionary.Add throws
    ''' if any of these keys is already present. Sex F maps to 1 and every other value to 2. CDate
    ''' parses datenais using the current culture, so an unparseable date throws here.
    ''' </summary>
    Public Sub creerPatientBase(ByRef additionalParameters As Dictionary(Of String, String), ByRef inf As structures_publiques_cartevitale.donnpatass)
        additionalParameters.Add("firstName", inf.prenom)
        additionalParameters.Add("lastName", inf.nomNaissance)
        additionalParameters.Add("gender", IIf(inf.sexe = "F", 1, 2))
        additionalParameters.Add("birthDate", CDate(inf.datenais).ToString("yyyy-MM-dd"))
        additionalParameters.Add("nss", inf.numeroimm)
        additionalParameters.Add("ipp", identgene)
    End Sub
    ''' <summary>
    ''' Returns an existing remote id when trouverPatient finds one. Otherwise it builds a creation
    ''' body with the practitioner as medical actor, the shared patient fields and a nested address
    ''' object.
    ''' </summary>
    Public Function creerPatient() As String
        Dim idpatient As String = trouverPatient()
        If idpatient.Length > 0 Then Return idpatient


        Dim inf As structures_publiques_cartevitale.donnpatass = teleservices_librairie.getInfosPatientCourant()
        Dim praticien = teleservices_librairie.getInfosPraticienCourant



        If Not inf Is Nothing Then

            Dim additionalHeaders As New Dictionary(Of String, String)()
            Dim additionalParameters As New Dictionary(Of String, String)()

            additionalParameters.Add("medicalActor", "{" & Chr(34) & "doctorRpps" & Chr(34) & ":" & Chr(34) & praticien.rppsPs & Chr(34) & "}")
            creerPatientBase(additionalParameters, inf)

            'adresse
            Dim address As New Dictionary(Of String, String)
            ' With no address on file, appel_adr is called and the address, postcode and town are
            ' copied from the shared ADR_infos, so they hold whatever that call left there.
            If inf.adresse.Length = 0 Then
                'si pas d'adresse récupérer via le site officiel
                accesAdr.appel_adr(MDIForm1.mdiform_instance, Nothing, 1, Date.Now, False)
                inf.adresse = structures_publiques_cartevitale.ADR_infos.adresse_ligne1 & ", " & structures_publiques_cartevitale.ADR_infos.rue
                inf.cp = structures_publiques_cartevitale.ADR_infos.codePostal
                inf.ville = structures_publiques_cartevitale.ADR_infos.ville
            End If

            ' A leading house number is split off only when the first space sits at index 1 to 4
            ' and the text before it is numeric. For example, "12 rue X" gives streetNumber 12 and
            ' street "rue X", while "1bis rue X" stays whole because 1bis is not numeric.
            Dim positionEspace As Integer = inf.adresse.IndexOf(" ")
            If positionEspace < 5 And positionEspace > 0 Then
                Dim numero As String = inf.adresse.Substring(0, positionEspace)
                If (IsNumeric(numero)) Then
                    address.Add("streetNumber", numero)
                    inf.adresse = inf.adresse.Substring(positionEspace + 1)
                End If
            End If
            ' Windows line breaks become the two characters backslash and n, and any bare line
            ' feed left over is removed.
            inf.adresse = inf.adresse.Replace(vbCrLf, "\n")
            inf.adresse = inf.adresse.Replace(vbLf, "")
            address.Add("street", inf.adresse)
            address.Add("zipCode", inf.cp)
            address.Add("city", inf.ville)
            address.Add("country", "France")
            ' The address goes into the body as JSON text produced by encodeJSONListe, not as a
            ' typed object.
            additionalParameters.Add("address", mJsonUtil.encodeJSONListe(address))

            Dim apiResponse As String = callRofimFunctionSync(baseUrlRofim + "patient", HttpMethod.Post, additionalHeaders, additionalParameters)
            If apiResponse.Contains("error") Then
                MsgBox(apiResponse)
                Return ""
            End If
            MsgBox("Patient créé avec succès" & vbCrLf & apiResponse)

            ' The new remote patient id is read from the decoded creation reply.
            Dim liste = mJsonUtil.decodeJSON(apiResponse)

            Return liste("id")
        End If
        Return ""
    End Function

    Public Sub RetAdr()
        attenteAdr = False
    End Sub

    ''' <summary>
    ''' A new HttpClient is created for every call.
    ''' </summary>
    Public Async Function callRofimFunction(url As String, method As HttpMethod, Optional additionalHeaders As Dictionary(Of String, String) = Nothing, Optional additionalParameters As Dictionary(Of String, String) = Nothing) As Task(Of String)
        Dim httpClient = New System.Net.Http.HttpClient()


        Dim requestContent As HttpRequestMessage = New HttpRequestMessage(method, New Uri(url))
        requestContent.Headers.Add("accept", "application/json")
        requestContent.Headers.Add("X-API-KEY", "<API_KEY>")
        If Not additionalHeaders Is Nothing Then
            For Each kvp As KeyValuePair(Of String, String) In additionalHeaders
                requestContent.Headers.Add(kvp.Key, kvp.Value)
            Next
        End If

        ' Parameters become a JSON body only for methods other than GET; GET calls must carry
        ' their parameters in the URL.
        If Not additionalParameters Is Nothing And method <> HttpMethod.Get Then
            Dim query As String = mJsonUtil.encodeJSONListe(additionalParameters)

            requestContent.Content = New StringContent(query, Encoding.UTF8, "application/json")
        End If

        ' Any exception while sending or reading yields an empty string. The HTTP status code is
        ' not examined, so callers see only the body text.
        Try
            Dim response As Net.Http.HttpResponseMessage = Await httpClient.SendAsync(requestContent)
            Dim responseString As String = Await response.Content.ReadAsStringAsync()
            Return responseString

        Catch ex As Exception
        End Try
        Return ""
    End Function

End Module
