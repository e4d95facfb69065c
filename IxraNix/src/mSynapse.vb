' Wraps a remote speech-processing API: transcription, extraction, summarization, document
' generation and user subscription. Each public function first fetches a token through
' authenticate when accessToken is empty, then builds a dictionary of fields and passes it to
' callSynapseFunctionSync. That function blocks on the async callSynapseFunction, which sends
' either a JSON body or a multipart form. The module-level token, transcript id, audio buffer and
' HttpClient are shared by every call. A 401 reply clears the token so that the next call
' authenticates again, and any exception comes back as an empty string.
Imports System.Text
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text.Json
Imports DMPLibrary
Imports Teleservices

Module mSynapse

    Dim accessToken As String = ""
    ''' <summary>
    ''' Created once when the module loads, so every transcribe call in the same process sends the
    ''' same transcript_uuid.
    ''' </summary>
    Dim uuid As String = Guid.NewGuid().ToString()
    Dim baseUrl As String = "https://api.eu.synapse-medicine.com"
    ''' <summary>
    ''' Carries the audio bytes from transcribe to the multipart builder in callSynapseFunction, so
    ''' it must be set before that call is made.
    ''' </summary>
    Private audioFileContent As Byte()
    ''' <summary>
    ''' A single client is reused for every request, and all headers are set on each request rather
    ''' than on the client.
    ''' </summary>
    Private ReadOnly sharedClient As New HttpClient()

    ' Définir une fonction sync pour appeler callSynapseFunction
    Public Function callSynapseFunctionSync(url As String, method As HttpMethod, Optional additionalHeaders As Dictionary(Of String, String) = Nothing, Optional additionalParameters As Dictionary(Of String, String) = Nothing, Optional Multipart As Boolean = False) As String
        ' Running the async function on the thread pool lets its awaits resume off the caller's
        ' context, so blocking with Wait does not deadlock a UI thread.
        Dim synapseTask = Task.Run(Function() callSynapseFunction(url, method, additionalHeaders, additionalParameters, Multipart))
        synapseTask.Wait()
        ' callSynapseFunction catches every exception and returns an empty string, so a failed
        ' request yields "" here instead of throwing.
        Return synapseTask.Result
    End Function

    ' Appeler la fonction pour récuperer le token
    Public Sub authenticate()
        Dim tokenExchangeClient As New DMPLibrary.Tools.TokenExchangeClient(Nothing)

        ' Whatever string the library returns through Result becomes the bearer token. An
        ' exception from the exchange surfaces from Result and leaves accessToken unchanged.
        Dim tokenTask = Task.Run(Function() tokenExchangeClient.GetTokenDirectAsync(
            "https://auth.eu.synapse-medicine.com/realms/integrator/protocol/openid-connect/token",
            "YOUR_CLIENT_ID",
            "YOUR_CLIENT_SECRET",
            "api",
            "1234"
        ))

        Dim result As String = tokenTask.Result
        accessToken = result
    End Sub

    Public Function generate(summary As String) As String
        ' Authenticates only when no token is held yet; a token once set is reused until a rejected request clears it.
        If accessToken.Length = 0 Then
            authenticate()
        End If
        ' These fields are serialized as a JSON body, because the call below leaves Multipart at
        ' False.
        Dim additionalParameters As New Dictionary(Of String, String)
        additionalParameters.Add("summary", summary)
        additionalParameters.Add("document_type", "redacted")

        Dim message As String = callSynapseFunctionSync(baseUrl + "/speech-processor/v0/generate-document", HttpMethod.Post, Nothing, additionalParameters)
        message = message
        Return message
    End Function

    Public Function extract(val As String) As String

        If accessToken.Length = 0 Then
            authenticate()
        End If
        Dim additionalParameters As New Dictionary(Of String, String)
        additionalParameters.Add("transcript", val)

        Dim message As String = callSynapseFunctionSync(baseUrl + "/speech-processor/v0/extract", HttpMethod.Post, Nothing, additionalParameters)
        message = message
        Return message
    End Function

    Public Function summarize(val As String) As String

        If accessToken.Length = 0 Then
            authenticate()
        End If

        Dim additionalParameters As New Dictionary(Of String, String)
        additionalParameters.Add("transcript", val)

        Dim message As String = callSynapseFunctionSync(baseUrl + "/speech-processor/v0/summarize", HttpMethod.Post, Nothing, additionalParameters)
        ' The substring test avoids parsing error bodies and the empty string returned on failure,
        ' which are passed back as they are.
        If message.Contains("summary") Then
            ' Decodes the reply and keeps the value of the "summary" field: the text of a string,
            ' the JSON of an object (AjoutcontenuSynapse and generate take the object as it is).
            Try
                Using ReponseJSON As JsonDocument = JsonDocument.Parse(message)
                    Dim valeur As JsonElement
                    If ReponseJSON.RootElement.ValueKind = JsonValueKind.Object AndAlso ReponseJSON.RootElement.TryGetProperty("summary", valeur) Then
                        If valeur.ValueKind = JsonValueKind.String Then Return valeur.GetString()
                        Return valeur.GetRawText()
                    End If
                End Using
            Catch ex As JsonException
            End Try
            ' Reached when the reply is not valid JSON or has no top-level "summary" property.
            Return message
        Else
            Return message
        End If
    End Function

    ''' <summary>
    ''' Registers a primary user with fixed identity fields and returns the raw reply.
    ''' </summary>
    Public Function subscribe() As String

        If accessToken.Length = 0 Then
            authenticate()
        End If

        Dim additionalParameters As New Dictionary(Of String, String)
        additionalParameters.Add("user_id", "1234")
        additionalParameters.Add("firstname", "DALNERIA")
        additionalParameters.Add("lastname", "DALNERIA")
        additionalParameters.Add("speciality", "Editeur")

        Dim message As String = callSynapseFunctionSync(baseUrl + "/partner/v1/primary-user/subscribe", HttpMethod.Post, Nothing, additionalParameters)
        message = message
        Return message
    End Function

    Public Function transcribe(file As Byte(), fileName As String) As String

        If accessToken.Length = 0 Then
            authenticate()
        End If
        Dim additionalParameters As New Dictionary(Of String, String)
        ' The "File : " prefix marks this entry as the audio part. callSynapseFunction takes the
        ' name from character 8 onward, so "File : rec.mp3" becomes "rec.mp3".
        additionalParameters.Add("audio_file", "File : " + fileName)
        additionalParameters.Add("transcript_uuid", uuid)
        audioFileContent = file

        ' Multipart True sends a form instead of JSON: transcript_uuid as a text field and the
        ' buffered bytes as audio_file.
        Dim message As String = callSynapseFunctionSync(baseUrl + "/speech-processor/v0/transcribe", HttpMethod.Post, Nothing, additionalParameters, True)
        If message.Contains("transcript") Then
            ' If the reply has no "transcript" key, the whole reply text is returned.
            Dim ReponseJSON As Dictionary(Of String, String) = mJsonUtil.decodeJSON(message)
            Dim transcript As String = Nothing
            If ReponseJSON.TryGetValue("transcript", transcript) Then
                Return transcript
            End If
            Return message
        Else
            Return message
        End If
    End Function


    ' Fonction asynchrone qui appelle la fonction de l'api
    Public Async Function callSynapseFunction(url As String, method As HttpMethod, Optional additionalHeaders As Dictionary(Of String, String) = Nothing, Optional additionalParameters As Dictionary(Of String, String) = Nothing, Optional Multipart As Boolean = False) As Task(Of String)
        Try
            Dim client As HttpClient = sharedClient
            ' An invalid url makes the Uri constructor throw, and the Catch turns that into an
            ' empty result.
            Dim request As New HttpRequestMessage(method, New Uri(url))
            ' Add headers to the request
            request.Headers.Add("Authorization", "Bearer " & accessToken)
            ' When no token is held, the Authorization header goes out as "Bearer " with nothing
            ' after it.
            request.Headers.Add("Accept", "application/json")

            ' Ajout des headers supplémentaires
            If additionalHeaders IsNot Nothing Then
                ' HttpRequestHeaders.Add throws for content headers such as Content-Type, so
                ' passing one here ends in the empty-string result.
                For Each additionalHeader In additionalHeaders
                    request.Headers.Add(additionalHeader.Key, additionalHeader.Value)
                Next
            End If

            ' Encode parameters
            If additionalParameters IsNot Nothing And method <> HttpMethod.Get Then

                If Multipart Then
                    Dim formContent = New MultipartFormDataContent()

                    For Each item As Object In additionalParameters
                        ' Any value that contains the marker is sent as the audio part, and every
                        ' other entry becomes a plain text field.
                        If item.Value.contains("File : ") Then
                            Dim fileName As String = Mid(item.Value, 8)

                            ' Add the audio content to the MultipartFormDataContent
                            Dim fileStreamContent As New ByteArrayContent(audioFileContent)

                            ' Set the content type based on the file extension
                            If fileName.Contains(".mp3") Then
                                ' The test looks for ".mp3" anywhere in the name. Every other
                                ' name, such as "a.ogg", is labelled audio/wav.
                                fileStreamContent.Headers.ContentType = New MediaTypeHeaderValue("audio/mp3")
                            Else
                                fileStreamContent.Headers.ContentType = New MediaTypeHeaderValue("audio/wav")
                            End If

                            ' Add the file content to the form data with the specified name
                            formContent.Add(fileStreamContent, "audio_file", fileName)
                        Else

                            ' Ordinary field
                            formContent.Add(New StringContent(item.Value), item.Key)

                        End If

                    Next

                    request.Content = formContent

                Else

                    ' Without Multipart, every field is serialized into a single UTF-8 JSON body.
                    Dim json As String = mJsonUtil.encodeJSONListe(additionalParameters)
                    request.Content = New StringContent(json, Encoding.UTF8, "application/json")

                End If

            End If
            ' The status code is not checked before reading, so error bodies are returned to
            ' callers as ordinary text.
            Dim Response As HttpResponseMessage = Await client.SendAsync(request)
            Dim responseBody As String = Await Response.Content.ReadAsStringAsync
            ' Only the stored token is cleared here. This call still returns the error body, and
            ' the next public call authenticates again.
            If Response.StatusCode = HttpStatusCode.Unauthorized Then
                accessToken = ""
            End If
            ' Disposing the request also disposes the content attached to it, including the
            ' multipart form.
            Response.Dispose()
            request.Dispose()
            Return responseBody

        Catch ex As Exception
            Return ""
        End Try

    End Function

End Module
