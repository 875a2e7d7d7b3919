' STAND-IN: the link end of one pan/tilt/zoom camera (MIC). It listens on 127.0.0.1 at the port
' given as the first argument (the second, optional, is the camera's address, 1 when left out;
' the third, optional, is the alarm inputs that are on as a number, bit 0 for input 1, none when
' left out) and takes any number of TCP connections, one after another or at the same time: the
' serial port (a pty joined by socat, see stubs/serial/start-serial.sh), the USB adapter stand-in
' and the IP encoder stand-in each connect here. All of them reach the same camera (module
' Camera). On each connection a line feed starts an FV frame; bytes outside frames make lines
' ending in a carriage return, which go to the camera's boot loader or setup menu. Every byte that
' is not part of a complete FV frame is logged in hex ("<- raw: "), so other protocols' frames can
' be seen. Answers go back on the connection the request came in on.
' Start: mono CameraStandIn.exe 4001 [address [alarms]]
Module Program

    Sub Main(ByVal Args() As String)
        Dim Listener As Net.Sockets.TcpListener
        Dim Client As Net.Sockets.TcpClient
        Dim Reader As Threading.Thread

        If Args.Length < 1 Then
            Console.WriteLine("Usage: mono CameraStandIn.exe port [address [alarms]]")
            Exit Sub
        End If

        If Args.Length > 1 Then
            Camera.Start(CInt(Args(1)))
        Else
            Camera.Start(1)
        End If
        If Args.Length > 2 Then Camera.Alarms = CInt(Args(2))

        Listener = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Console.WriteLine("Camera stand-in at address " & Camera.Address() & " on 127.0.0.1:" & Args(0))

        Do
            Client = Listener.AcceptTcpClient()
            Reader = New Threading.Thread(AddressOf Serve)
            Reader.IsBackground = True
            Reader.Start(Client)
        Loop

    End Sub

    ''' <summary>
    ''' Reads one connection byte by byte until it closes. A frame is complete when it holds the
    ''' number of bytes its length field (characters 4 and 5) gives; a line ends at a carriage
    ''' return. A line feed always starts a new frame, whatever came before it. A frame that is cut
    ''' short by a line feed, a bad length or a pause is not one: its bytes go to the raw log.
    ''' </summary>
    Private Sub Serve(ByVal State As Object)
        Dim Client As Net.Sockets.TcpClient = State
        Dim Link As Net.Sockets.NetworkStream = Client.GetStream()
        Dim Received As Integer
        Dim Frame As String = ""
        Dim FrameLength As Integer
        Dim Line As String = ""
        Dim Raw As String = ""
        ' The current frame's bytes in hex, for the raw log if it turns out not to be a frame
        Dim FrameRaw As String = ""
        Dim Foreign As Boolean

        Console.WriteLine("Connection from " & Client.Client.RemoteEndPoint.ToString())

        Try
            Do
                Received = Link.ReadByte()
                If Received = -1 Then Exit Do
                ' Bytes outside FV frames (another protocol's frames, loader and menu lines)
                If Frame = "" And Received <> 10 Then
                    Raw = Raw & Right("0" & Hex(Received), 2)
                    If (Received < 32 Or Received > 126) And Received <> 13 Then Foreign = True
                End If

                If Received = 10 Then
                    If Frame <> "" Then Raw = Raw & FrameRaw
                    Frame = ChrW(10)
                    FrameRaw = "0A"
                    FrameLength = 0
                ElseIf Frame <> "" Then
                    Frame = Frame & ChrW(Received)
                    FrameRaw = FrameRaw & Right("0" & Hex(Received), 2)
                    If Len(Frame) = 5 Then
                        FrameLength = Camera.HexValue(Mid(Frame, 4, 2))
                        ' The shortest frame has a one-character command.
                        If FrameLength < 8 Then
                            Raw = Raw & FrameRaw
                            Frame = ""
                        End If
                    ElseIf Len(Frame) = FrameLength Then
                        Answer(Link, Camera.HandleFrame(Frame))
                        Frame = ""
                    End If
                ElseIf Received = 13 Then
                    Answer(Link, Camera.HandleLine(Line))
                    Line = ""
                ElseIf Len(Line) < 300 Then
                    Line = Line & ChrW(Received)
                End If

                ' Logged in hex, one line for each burst that came in together. A burst with bytes
                ' that are not text is another protocol's frame, so no loader or menu line goes on
                ' from what came before it. A frame whose rest does not follow within 0.2 s is
                ' logged with the burst.
                If Frame <> "" And Not Link.DataAvailable Then
                    If Not Client.Client.Poll(200000, Net.Sockets.SelectMode.SelectRead) Then
                        Raw = Raw & FrameRaw
                        Frame = ""
                    End If
                End If
                If Raw <> "" And Frame = "" And Not Link.DataAvailable Then
                    Console.WriteLine("<- raw: " & Raw)
                    If Foreign Then Line = ""
                    Raw = ""
                    Foreign = False
                End If
            Loop
        Catch Failure As IO.IOException
            ' The other end went away; the camera stays as it is for the next connection.
        End Try

        Console.WriteLine("Connection closed")
        Client.Close()

    End Sub

    ''' <summary>
    ''' Sends the camera's answer, one byte per character (characters 0 to 255).
    ''' </summary>
    Private Sub Answer(ByVal Link As Net.Sockets.NetworkStream, ByVal Text As String)
        Dim Bytes(Len(Text) - 1) As Byte
        Dim Index As Integer

        If Text = "" Then Exit Sub

        For Index = 0 To Len(Text) - 1
            Bytes(Index) = AscW(Text.Chars(Index)) And 255
        Next

        Link.Write(Bytes, 0, Bytes.Length)

    End Sub

End Module
