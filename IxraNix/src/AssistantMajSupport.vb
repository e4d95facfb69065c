' Downloads an encrypted contract list on a background thread and decrypts it with an AES
' password, inflates it and decodes the text. It splits the text into tab-separated lines and
' keeps the line whose serial field equals this machine's serial number in maCorrespondance, then
' runs the caller's callback on a form's thread. The module-level fields share the state between
' the caller and the worker thread. rechercherContrat stores the callback and form before starting
' the worker, and StreamUtil supplies the stream-copy, read-all and Deflate helpers used along the
' way.
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.IO

Public Module mAssistantSupport

    Public Function getSerialNumber() As String
        ' Gives Flic32c_GetSerialNumber a 50-character buffer; the unused padding is trimmed
        ' afterwards.
        Dim sn As String = Space(50)

        Dim result As Integer = mAssistantMaj.Flic32c_GetSerialNumber(sn)
        sn = Trim(sn)
        sn = Left(sn, sn.Length)
        Return sn
    End Function

    ''' <summary>
    ''' Nothing until a line with this machine's serial is found; reset at the start of each
    ''' rechercherContrat.
    ''' </summary>
    Public maCorrespondance As ligneCorrespondance = Nothing


    Private Function chargerFichierMaj() As Boolean
        Try
            Dim url As String = "https://www.vendor.example/expContrats.cli"
            ' Sets TLS 1.2 for every later request in the process, not just this one.
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            Dim req As HttpWebRequest = WebRequest.Create(url)

            Dim resp As HttpWebResponse = req.GetResponse()
            Dim s As Stream = resp.GetResponseStream()

            Dim fichierMajCrypte As New MemoryStream
            StreamUtil.CopyTo(s, fichierMajCrypte)
            ' Rewinds to the start, because getBytesFromStream reads from the current position and
            ' would otherwise read nothing.
            fichierMajCrypte.Position = 0
            Dim fichierMajCompresse As Byte() = StreamUtil.getBytesFromStream(fichierMajCrypte)

            ' The download is decrypted first and then inflated, so the two steps must stay in
            ' this order.
            Dim fichierMajEnClair As Byte() = CryptoUtil.DecryptDataFromPassword_Aes(fichierMajCompresse, "LICENCE_PASSWORD_PLACEHOLDER")
            Dim fichierUncompressed As Byte() = StreamUtil.DeCompressDeflate(fichierMajEnClair)

            Dim strMaj As String = System.Text.Encoding.UTF8.GetString(fichierUncompressed)
            ' Bytes 239, 187, 191 are the UTF-8 byte order mark: with it, the text decodes as
            ' UTF-8 minus those 3 bytes; without it, as ISO-8859-1. Fewer than 3 bytes throws,
            ' which the Catch turns into False.
            If fichierUncompressed(0) = 239 And fichierUncompressed(1) = 187 And fichierUncompressed(2) = 191 Then
                strMaj = System.Text.Encoding.UTF8.GetString(fichierUncompressed, 3, fichierUncompressed.Length - 3)
            Else
                Dim Ansi = System.Text.Encoding.GetEncoding("iso8859-1")
                strMaj = Ansi.GetString(fichierUncompressed)
            End If

            Dim key1 As Char = ChrW(&HA)

            Dim lignesMAj() As String = strMaj.Split(key1)
            Dim key2 As Char = ChrW(&H9)
            Dim numSerie As String = getSerialNumber()
            For i As Integer = 0 To lignesMAj.Length - 1
                ' Lines are split on LF and the CR is stripped, so both LF and CRLF files parse
                ' the same way.
                Dim uneligne As String = lignesMAj(i).Replace(ChrW(&HD), "")
                Dim valeurs() As String = uneligne.Split(key2)
                ' Lines with too few tab fields, such as a blank final line, are skipped.
                If valeurs.Length > 5 Then
                    Dim unMaj As New ligneCorrespondance
                    unMaj.idcontrat = valeurs(0)
                    unMaj.typeContrat = valeurs(1)
                    unMaj.debutPeriode = valeurs(2)
                    unMaj.finPeriode = valeurs(3)
                    unMaj.numeroSerie = valeurs(4)
                    unMaj.utilisateurAG2035 = valeurs(5)
                    unMaj.montant = valeurs(6)
                    ' Later matches overwrite earlier ones, except that a match of type 1, 11 or
                    ' 12 ends the scan. For example, matches of type 2 and then type 11 keep the
                    ' type 11 line. typeContrat is compared as a number, so a non-numeric value
                    ' throws on a matching line.
                    If unMaj.numeroSerie = numSerie Then
                        maCorrespondance = unMaj
                        If unMaj.typeContrat = 1 Or unMaj.typeContrat = 11 Or unMaj.typeContrat = 12 Then
                            Exit For
                        End If
                    End If
                End If
            Next
            fichierMajCrypte.Close()
            resp.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the URL only to read its Content-Length header; if that header is absent, reading it
    ''' throws.
    ''' </summary>
    Private Function getFileSize(url As String) As Long
        Using client = New WebClient()
            Using reader = client.OpenRead(url)
                Return Long.Parse(client.ResponseHeaders("Content-Length").ToString)
            End Using
        End Using
    End Function

    Dim assistantMajSynchronizingObject As Form = Nothing
    Dim assistantMajThread As Thread = Nothing


    Dim mAssistant_thread_exited_on_form_thread_callback As mAssistantMaj.BooleanParameterCallbackMethode

    ''' <summary>
    ''' Runs on the form's thread through Invoke and calls the stored callback, if there is one,
    ''' with no arguments.
    ''' </summary>
    Private Sub mAssistant_thread_exited_on_form_thread()
        If retourMethode IsNot Nothing Then
            retourMethode()
        End If
    End Sub

    Private Sub synchroniser(res As Boolean)
        ' Without a form, the callback never runs. Invoke blocks the worker until the callback
        ' returns, and any failure, such as a disposed form, is only logged.
        If assistantMajSynchronizingObject IsNot Nothing Then
            Try
                ' The lambda drops the Boolean, so the callback learns the outcome only through
                ' maCorrespondance.
                mAssistant_thread_exited_on_form_thread_callback = Sub(ByVal Param0 As Boolean) mAssistant_thread_exited_on_form_thread()
                Dim args() As Object = {res}
                assistantMajSynchronizingObject.Invoke(mAssistant_thread_exited_on_form_thread_callback, args)
            Catch ex As Exception
                Dim msg As String = ex.Message
                Divers.Log(msg)
            End Try
        End If
    End Sub


    Dim retourMethode As mAssistantMaj.BasicCallbackMethode
    Private Sub rechercherMajThread()
        If chargerFichierMaj() = False Then
            synchroniser(False)
        End If
        synchroniser(True)
    End Sub
    ''' <summary>
    ''' The callback and form are stored before the thread starts, so the worker reads the new
    ''' values. Any earlier worker is aborted and given 200 ms before a new one starts. Because it
    ''' is a background thread, it does not keep the process alive.
    ''' </summary>
    Public Sub rechercherContrat(retourMethodeParam As mAssistantMaj.BasicCallbackMethode, assistantMajSynchronizingObjectParam As Form)
        maCorrespondance = Nothing
        Try
            retourMethode = retourMethodeParam
            assistantMajSynchronizingObject = assistantMajSynchronizingObjectParam
            If assistantMajThread IsNot Nothing Then
                assistantMajThread.Abort()
                Thread.Sleep(200)
            End If
            assistantMajThread = New Thread(New ThreadStart(AddressOf rechercherMajThread))
            assistantMajThread.IsBackground = True
            assistantMajThread.Start()
        Catch ex As Exception
            Divers.Log(ex.Message)
        End Try
    End Sub


    Private Function getLongVersion(version As String) As Long
        Dim LVersion As String = ""
        Dim decs() As String = version.Split(".")
        For i As Integer = 0 To decs.Length - 1
            If i <= 2 And decs.Length > 1 Then
                LVersion &= decs(i).PadLeft(2, "0")
            Else
                LVersion &= decs(i)
            End If
        Next
        LVersion = LVersion.PadRight(9, "0")

        Return Convert.ToInt64(LVersion)
    End Function
    ''' <summary>
    ''' Holds one parsed line as raw strings, in the order the fields appear on the line.
    ''' </summary>
    Public Class ligneCorrespondance
        Public idcontrat As String
        Public typeContrat As String
        Public debutPeriode As String
        Public finPeriode As String
        Public numeroSerie As String
        Public utilisateurAG2035 As String

        Public montant As String
    End Class


End Module


Module StreamUtil

    Public Sub exporterDataDansFichier(data As Byte(), filePath As String)
        Dim fs As New FileStream(filePath, FileMode.Create)
        fs.Write(data, 0, data.Length)
        fs.Close()
    End Sub

    ''' <summary>
    ''' The buffer holds 16385 bytes because VB array bounds are inclusive. Copying continues until
    ''' Read returns 0, and the output is neither rewound nor flushed.
    ''' </summary>
    Public Sub CopyTo(ByRef input As Stream, ByRef output As Stream)
        Dim buffer(16384) As Byte
        Dim bytesRead As Integer = input.Read(buffer, 0, buffer.Length)
        Do While bytesRead > 0
            output.Write(buffer, 0, bytesRead)
            bytesRead = input.Read(buffer, 0, buffer.Length)
        Loop
    End Sub
    ''' <summary>
    ''' Same loop as above; VB picks this overload or the FileStream one by the static type of the
    ''' output.
    ''' </summary>
    Public Sub CopyTo(ByVal input As Stream, ByRef output As IO.Compression.GZipStream)
        Dim buffer(16384) As Byte
        Dim bytesRead As Integer = input.Read(buffer, 0, buffer.Length)
        Do While bytesRead > 0
            output.Write(buffer, 0, bytesRead)
            bytesRead = input.Read(buffer, 0, buffer.Length)
        Loop
    End Sub

    Public Sub CopyTo(ByVal input As Stream, ByRef output As IO.FileStream)
        Dim buffer(16384) As Byte
        Dim bytesRead As Integer = input.Read(buffer, 0, buffer.Length)
        Do While bytesRead > 0
            output.Write(buffer, 0, bytesRead)
            bytesRead = input.Read(buffer, 0, buffer.Length)
        Loop
    End Sub

    ''' <summary>
    ''' Sizes the array from Length but reads from the current position. If Read returns 0 early,
    ''' the rest stays zero: a 10-byte stream at position 4 yields 6 bytes plus 4 zeros.
    ''' </summary>
    Public Function getBytesFromStream(ms As Stream) As Byte()
        Dim data(ms.Length - 1) As Byte
        Dim size_to_read As Int32 = ms.Length
        Dim offset As Integer = 0
        Do While size_to_read > 0
            Dim read As Integer = ms.Read(data, offset, size_to_read)
            If read = 0 Then

                Exit Do
            End If
            offset += read
            size_to_read -= read
        Loop
        size_to_read = data.Length
        Return data
    End Function

    Public Function CompressDeflate(data As Byte()) As Byte()
        Dim out As Byte() = Nothing
        Try
            Using ms As New IO.MemoryStream()

                ' Disposing the DeflateStream before ToArray writes its final block; any exception
                ' makes the function return Nothing.
                Using zf As New IO.Compression.DeflateStream(ms, IO.Compression.CompressionMode.Compress)
                    zf.Write(data, 0, data.Length)
                End Using
                out = ms.ToArray()
            End Using
        Catch ex As Exception

        End Try
        Return out
    End Function

    Public Function DeCompressDeflate(data As Byte()) As Byte()
        Dim out As Byte() = Nothing
        Dim outms As New IO.MemoryStream
        Try
            Using ms As New IO.MemoryStream(data)

                ' Invalid input makes the function return Nothing instead of throwing.
                Using zf As New IO.Compression.DeflateStream(ms, IO.Compression.CompressionMode.Decompress)
                    zf.CopyTo(outms)
                End Using
                out = outms.ToArray
            End Using
        Catch ex As Exception

        End Try
        Return out
    End Function



End Module
