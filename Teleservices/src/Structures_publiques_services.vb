Imports System.Text
Imports System.Text.RegularExpressions
Imports System.ServiceModel
Imports System.Data
Imports System.IO
Imports System.Linq
Imports Ionic.Zip


''' <summary>
''' Wraps one accepted TCP connection. HandShake must run first to answer the HTTP upgrade request.
''' CheckForDataAvailability2 is then polled to read incoming frames, and envoyerMessage writes text
''' frames back.
''' </summary>
Public Class WebSocketClient

    ' http://stackoverflow.com/questions/7972344/websocket-handshake-java

    Dim _TcpClient As Net.Sockets.TcpClient
    ''' <summary>
    ''' Raised when the handshake loop ends without an upgrade, when an unsupported opcode arrives,
    ''' or when frame parsing throws.
    ''' </summary>
    Public Event onClientDisconnect As OnClientDisconnectDelegateHandler

    ''' <summary>
    ''' Receives the decoded text of each text frame. While it is Nothing, text frames are read and
    ''' dropped.
    ''' </summary>
    Public messageReceivedHandler As Structures_publiques_services.StringCallbackMethode = Nothing

    Public Sub New(ByVal tcpClient As Net.Sockets.TcpClient, ByVal messageReceivedHandler As Structures_publiques_services.StringCallbackMethode)
        Me.messageReceivedHandler = messageReceivedHandler
        _TcpClient = tcpClient
    End Sub

    Public Function isConnected() As Boolean
        Return _TcpClient.Connected
    End Function

    ''' <summary>
    ''' Spins while the socket is connected until request bytes arrive. A chunk starting with GET
    ''' gets the 101 response and the method returns. Any other chunk closes the socket, which ends
    ''' the loop and raises onClientDisconnect.
    ''' </summary>
    Public Sub HandShake()

        Dim nwStream As Net.Sockets.NetworkStream

        nwStream = _TcpClient.GetStream()

        While _TcpClient.Connected

            While nwStream.DataAvailable

                ' VB array bounds are inclusive, so the buffer is one byte longer than Available
                ' and that extra byte stays zero.
                Dim bytes(_TcpClient.Client.Available) As Byte

                nwStream.Read(bytes, 0, bytes.Length)

                'translate bytes of request to string
                Dim data As String = Text.Encoding.UTF8.GetString(bytes)

                If new Regex("^GET").IsMatch(data) Then
                    ' Sec-WebSocket-Accept is the Base64 of SHA-1 over the trimmed client key
                    ' joined to the fixed GUID that the WebSocket handshake defines. The empty
                    ' line ends the headers.
                    Dim response As Byte() = Text.Encoding.UTF8.GetBytes("HTTP/1.1 101 Switching Protocols" & Environment.NewLine &
                                                             "Connection: Upgrade" & Environment.NewLine &
                                                             "Upgrade: websocket" & Environment.NewLine &
                                                             "Sec-WebSocket-Accept: " & Convert.ToBase64String(System.Security.Cryptography.SHA1.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(New Regex("Sec-WebSocket-Key: (.*)").Match(data).Groups(1).Value.Trim() & "258EAFA5-E914-47DA-95CA-C5AB0DC85B11"))) & Environment.NewLine &
                                                             Environment.NewLine)

                    nwStream.Write(response, 0, response.Length)
                    ' Returns without raising onClientDisconnect, so the connection stays open for
                    ' frame reading.
                    Exit Sub
                Else
                    _TcpClient.Close()
                    Exit While
                End If

            End While

        End While

        RaiseEvent onClientDisconnect()

    End Sub

    ''' <summary>
    ''' Does nothing unless bytes are waiting. It reads everything available into one buffer and
    ''' parses it as a single masked client frame that starts at byte 0.
    ''' </summary>
    Public Sub CheckForDataAvailability2()

        Dim nwStream As Net.Sockets.NetworkStream

        If _TcpClient.GetStream.DataAvailable Then

            nwStream = _TcpClient.GetStream()

            ' firstByte only feeds the encoded array. The mask key position comes from msgLength
            ' instead.
            Dim firstByte As Integer = 2
            Dim bytes((_TcpClient.Client.Available)) As Byte

            nwStream.Read(bytes, 0, bytes.Length)

            ' msgLength holds the header size before the mask key: 2 by default, 4 with a 16-bit
            ' extended length, 10 with a 64-bit one.
            Dim msgLength As Integer = 2

            Try

                ' When the msgLength equals 126 the following two bytes represent a 16 bit integer (between 126 and 65536) as the length
                ' When the msgLength equals 127 the following eight bytes represent a 64 bit integer (65537 and up) as the length

                Dim msgLengthAdd As UInteger = bytes(1) - 128

                ' Subtracting 128 clears the mask bit and leaves the 7-bit length. For example, a
                ' second byte of 0x85 gives 5 payload bytes.
                If msgLengthAdd > -1 Then

                    If msgLengthAdd = 126 Then
                        ' Extended lengths are big-endian on the wire, so the bytes are reversed
                        ' before BitConverter reads them on a little-endian host. For example,
                        ' 0x01 0x00 gives 256, with the mask key then read from byte 4.
                        msgLengthAdd = BitConverter.ToUInt16(New Byte() {bytes(3), bytes(2)}, 0)
                        msgLength = 4
                    ElseIf msgLengthAdd = 127 Then
                        msgLengthAdd = BitConverter.ToUInt64(New Byte() {bytes(9), bytes(8), bytes(7), bytes(6), bytes(5), bytes(4), bytes(3), bytes(2)}, 0)
                        msgLength = 10
                    End If

                End If

                'get bit 4 to 7 from byte 1 => opcode
                Dim bit47 As Integer = bytes(0)

                ' Splits the first byte into bits, most significant first, by subtracting powers
                ' of two. This makes bits(0) the FIN flag and bits(4) to bits(7) the opcode. For
                ' example, 0x81 yields "10000001", which is opcode 1.
                Dim bits As New BitArray(8)
                For bitIndex As Integer = 0 To 7

                    If bit47 - Math.Pow(2, 7 - bitIndex) >= 0 Then
                        bits(bitIndex) = True
                        bit47 = bit47 - Math.Pow(2, 7 - bitIndex)
                    Else
                        bits(bitIndex) = False
                    End If

                Next

                Dim bitString As String = ""
                For Each bit As Boolean In bits

                    If bit Then
                        bitString = bitString + "1"
                    Else
                        bitString = bitString + "0"
                    End If

                Next

                ' Each one-character "0" or "1" string is turned into an Integer by implicit
                ' conversion.
                Dim header_fin As Integer = bitString.Substring(0, 1)
                Dim header_rsv1 As Integer = bitString.Substring(1, 1)
                Dim header_rsv2 As Integer = bitString.Substring(2, 1)
                Dim header_rsv3 As Integer = bitString.Substring(3, 1)
                Dim header_opcode As Integer = Convert.ToInt32(bitString.Substring(4, 4), 2)

                ' The array is sized from the whole buffer rather than the payload length, so any
                ' slots past the payload stay zero.
                Dim decoded((bytes.Length - (firstByte + 4))) As Byte
                Dim encoded As Byte() = {bytes(firstByte), bytes(firstByte + 1), bytes(firstByte + 2), bytes(firstByte + 3)}
                Dim masks((3)) As Byte

                ' The four mask bytes directly follow the header. With a short header they sit at
                ' bytes 2 to 5 and the payload starts at byte 6.
                masks(0) = bytes(msgLength)
                masks(1) = bytes(msgLength + 1)
                masks(2) = bytes(msgLength + 2)
                masks(3) = bytes(msgLength + 3)

                Dim i As Integer = 0

                'apply mask to the message
                For j As Integer = msgLength + 4 To msgLength + 3 + msgLengthAdd 'Data
                    ' Payload byte i is XORed with mask byte i Mod 4. The loop runs msgLengthAdd
                    ' times.
                    decoded(i) = bytes(j) Xor masks((i Mod 4))
                    i = i + 1
                Next

                ' Opcode 1 is text, 2 is binary, 9 is ping and 10 is pong. Anything else,
                ' including close (8), closes the socket and raises the disconnect event.
                Select Case header_opcode

                    Case 1
                        'create byte array of desired length (remove padding)	

                        Dim data2((decoded.Length)) As Byte

                        Dim dataStart As Integer = 0
                        ' Skips leading zero bytes, then copies until the next zero. The zero
                        ' slots after the payload stop the copy, and a zero byte inside the text
                        ' cuts it off at that point.
                        While (decoded(dataStart) = 0)
                            dataStart = dataStart + 1
                        End While

                        Dim dataIndex As Integer = 0
                        While (decoded(dataStart) <> 0)
                            data2(dataIndex) = decoded(dataStart)
                            dataIndex = dataIndex + 1
                            dataStart = dataStart + 1
                        End While
                        data2(dataIndex) = 0 'terminal 0

                        ' Only dataIndex bytes are decoded, so the terminal 0 never becomes part
                        ' of the string.
                        Dim receivedData As String = Text.Encoding.UTF8.GetString(data2, 0, dataIndex)
                        If messageReceivedHandler IsNot Nothing Then messageReceivedHandler.Invoke(receivedData)

                    Case 2

                        ' Binary payloads are decoded but not passed to the handler. The client
                        ' gets a fixed text reply instead.
                        Dim receivedData As String = Text.Encoding.UTF8.GetString(decoded)

                        envoyerMessage("Binary Recieved")

                    ' Ping and pong frames are consumed without any reply.
                    Case 9

                    Case 10

                    Case Else
                        _TcpClient.Close()
                        RaiseEvent onClientDisconnect()

                End Select

            Catch ex As Exception

                ' Any exception during parsing, such as an index past the buffer, closes the
                ' socket and raises the disconnect event.
                _TcpClient.Close()
                RaiseEvent onClientDisconnect()

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Sends one unfragmented, unmasked frame with byte 129, which sets FIN and opcode 1 (text).
    ''' The length encoding is chosen from the UTF-8 byte count, not the character count.
    ''' </summary>
    Public Sub envoyerMessage(ByVal message As String)

        Dim frameBytes As Byte()
        frameBytes = Text.Encoding.UTF8.GetBytes(message)

        Dim fr As Byte = CByte(129)
        Dim frameHeader As Byte() = New Byte(1) {fr, 0}

        If frameBytes.Length <= 125 Then
            frameHeader(1) = Convert.ToByte(frameBytes.Length)
        ElseIf frameBytes.Length <= 65535 Then
            ' For example, a 300-byte message gives the header 129, 126, 1, 44.
            frameHeader = New Byte(3) {fr, 126, CByte((frameBytes.Length >> 8) And 255), CByte(frameBytes.Length And 255)}
        Else
            ' In the 64-bit length form the top four bytes stay zero, because an Integer length
            ' fits in the low four.
            frameHeader = New Byte(9) {fr, 127, 0, 0, 0, 0, CByte((frameBytes.Length >> 24) And 255), CByte((frameBytes.Length >> 16) And 255), CByte((frameBytes.Length >> 8) And 255), CByte(frameBytes.Length And 255)}
        End If
        ' Header and payload are joined into one array so the frame goes out in a single Write.
        Dim frame As Byte() = New Byte(frameHeader.Length + frameBytes.Length - 1) {}
        Dim offset As Integer = 0
        Buffer.BlockCopy(frameHeader, 0, frame, offset, frameHeader.Length)
        offset += frameHeader.Length
        Buffer.BlockCopy(frameBytes, 0, frame, offset, frameBytes.Length)
        offset += frameBytes.Length

        Dim nwStream As Net.Sockets.NetworkStream = _TcpClient.GetStream()
        nwStream.Write(frame, 0, frame.Length)

    End Sub

    Public Delegate Sub OnClientDisconnectDelegateHandler()

End Class

''' <summary>
''' Polls for work with two timers: every 500 ms it accepts a pending connection, and every 50 ms it
''' reads from each tracked client.
''' </summary>
Public Class WebSocketServer
    Inherits Net.Sockets.TcpListener

    Public Event OnClientConnect As OnClientConnectDelegate
    ''' <summary>
    ''' Copied into each WebSocketClient when it is accepted, so it must be set before connections
    ''' arrive.
    ''' </summary>
    Public messageReceivedHandler As Structures_publiques_services.StringCallbackMethode = Nothing ' Déclaration handler event int

    ''' <summary>
    ''' Invoked at the end of Client_Connected without a Nothing check, so it must be assigned
    ''' before startServer.
    ''' </summary>
    Public clientConnected As OnClientConnectDelegate = Nothing ' Oblige pour créer le deleguée

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on thread-pool threads, so handlers can run concurrently.
    ''' _clientLock serialises access to the client list.
    ''' </summary>
    Private WithEvents PendingCheckTimer As New System.Timers.Timer(500)
    Private WithEvents ClientDataAvailableTimer As New System.Timers.Timer(50)
    Private _ClientCollection As List(Of WebSocketClient)
    Private ReadOnly _clientLock As New Object()

    Public Property ClientCollection As List(Of WebSocketClient)
        Get
            Return _ClientCollection
        End Get
        Set(value As List(Of WebSocketClient))
            _ClientCollection = value
        End Set
    End Property

    Public Sub New(ByVal url As String, ByVal port As Integer)
        ' url must be a literal IP address, because IPAddress.Parse does not resolve host names.
        MyBase.New(Net.IPAddress.Parse(url), port)
        _ClientCollection = New List(Of WebSocketClient)
    End Sub

    Public Sub startServer()
        Start()
        ' Only the accept timer starts here. The data timer is started when the first client
        ' connects.
        PendingCheckTimer.Start()
    End Sub

    Private Sub PendingCheckTimer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles PendingCheckTimer.Elapsed
        If Pending() Then
            ' Accepts at most one connection per tick. OnClientConnect is handled by
            ' Client_Connected in this class.
            RaiseEvent OnClientConnect(Me, New WebSocketClient(AcceptTcpClient, messageReceivedHandler))
        End If
    End Sub

    ''' <summary>
    ''' Removes clients whose socket reports not connected, and stops the timer once the list is
    ''' empty. It then polls each remaining client once while holding the lock.
    ''' </summary>
    Private Sub ClientDataAvailableTimer_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles ClientDataAvailableTimer.Elapsed

        SyncLock _clientLock
            ClientCollection.RemoveAll(AddressOf isClientDisconnected)

            If ClientCollection.Count < 1 Then
                ClientDataAvailableTimer.Stop()
            End If

            For Each client As WebSocketClient In ClientCollection
                client.CheckForDataAvailability2()
            Next
        End SyncLock

    End Sub

    ''' <summary>
    ''' Adds the client, runs its handshake on the accept timer's thread, starts data polling, and
    ''' finally notifies the application.
    ''' </summary>
    Public Sub Client_Connected(ByVal sender As Object, ByRef client As WebSocketClient) Handles Me.OnClientConnect

        SyncLock _clientLock
            ClientCollection.Add(client)
        End SyncLock

        AddHandler client.onClientDisconnect, AddressOf Client_Disconnected

        ' HandShake waits for the upgrade request, so the accept timer thread is held here until
        ' the request arrives or the socket closes.
        client.HandShake()

        ClientDataAvailableTimer.Start()

        clientConnected(sender, client)

    End Sub

    ''' <summary>
    ''' Does nothing. Disconnected clients are removed by the data timer through
    ''' isClientDisconnected.
    ''' </summary>
    Public Sub Client_Disconnected()
    End Sub

    ''' <summary>
    ''' Predicate passed to RemoveAll. It returns True when the client's socket is no longer
    ''' connected.
    ''' </summary>
    Public Function isClientDisconnected(ByVal client As WebSocketClient) As Boolean
        Dim result = False
        If client.isConnected Then
        Else
            result = True
        End If
        Return result
    End Function

    Public Function isClientConnected(ByVal client As WebSocketClient) As Boolean
        Dim result = False
        If client.isConnected Then
            result = True
        Else
        End If
        Return result
    End Function

    Public Delegate Sub OnClientConnectDelegate(sender As Object, ByRef Client As WebSocketClient)

End Class
