' STAND-IN: RCP+ client library (Vcs.RcpPlus) of the IP video encoder, with the encoders played
' in process. The scanner reports the IP addresses in the environment variable CAMSET_ENCODERS
' (comma-separated; none when unset). Each listed encoder keeps its names, address and serial port
' setup in memory for the life of the process. Reads and writes are answered through the caller's
' callback after the call returns: posted to the caller's synchronization context (the UI thread
' in the program, run by its DoEvents waits), or to the thread pool where there is none. Clients of
' an unlisted address, or disconnected ones, get an error status. While the serial port is
' transparent (app mode 255), bytes written with opcode &HFF0C31 (payload RcpBytes) go over TCP to
' the camera stand-in at CAMSET_ENCODER_SERIAL (host:port), and bytes from there come back through
' the subscribed message callback. The service password in "service:password@a.b.c.d" is not
' checked: these encoders have none set.
Namespace Vcs.RcpPlus

    Public Delegate Sub RcpCallback(ByVal obj As Object, ByVal hdr As RcpHeader, ByVal Ris As RcpInputStream)

    ' action is 1 in replies and 2 in messages; status 0 means success
    Public Class RcpHeader
        Public status As Integer
        Public action As Integer
        Public opCode As Integer
    End Class

    ' The octets of one reply or message
    Public Class RcpInputStream
        Private Data As Byte()
        Private Position As Integer

        Friend Sub New(ByVal Data As Byte())
            Me.Data = Data
        End Sub

        Public Function available() As Integer
            Return Data.Length - Position
        End Function

        Public Function readOctet() As Byte
            Position += 1
            Return Data(Position - 1)
        End Function

        ' Four octets, most significant first
        Public Function readULong() As UInteger
            Dim Value As UInteger = 0
            Dim Count As Integer
            For Count = 1 To 4
                Value = (Value << 8) Or readOctet()
            Next
            Return Value
        End Function

        ' The rest of the stream, one octet per character
        Public Function readString() As String
            Return ReadText(Text.Encoding.ASCII)
        End Function

        ' The rest of the stream, two octets per character, most significant first
        Public Function readWString() As String
            Return ReadText(Text.Encoding.BigEndianUnicode)
        End Function

        Private Function ReadText(ByVal Coding As Text.Encoding) As String
            Dim Value As String = Coding.GetString(Data, Position, available())
            Position = Data.Length
            Return Value
        End Function
    End Class

    ' What a write carries: its octets as the encoder receives them
    Public MustInherit Class RcpPayload
        Friend Data As Byte()
    End Class

    Public Class RcpOctet
        Inherits RcpPayload
        Public Sub New(ByVal Value As Byte)
            Data = New Byte() {Value}
        End Sub
    End Class

    Public Class RcpULong
        Inherits RcpPayload
        Public Sub New(ByVal Value As UInteger)
            Data = New Byte() {CByte(Value >> 24), CByte((Value >> 16) And 255), CByte((Value >> 8) And 255), CByte(Value And 255)}
        End Sub
    End Class

    ' Bytes for the encoder's serial port (opcode &HFF0C31)
    Public Class RcpBytes
        Inherits RcpPayload
        Public Sub New(ByVal Value As Byte())
            Data = Value
        End Sub
    End Class

    Public Class RcpClient
        ' Read opcodes; each write opcode is its read opcode + 1
        Private Const DeviceName As Integer = &H241430
        Private Const CameraName As Integer = &H191430
        Private Const IPAddress As Integer = &H7C1030
        Private Const Baud As Integer = &H27E0830
        Private Const StopBits As Integer = &H2800130
        Private Const DataBits As Integer = &H27F0130
        Private Const Parity As Integer = &H2810130
        Private Const AppMode As Integer = &H1F10130
        Private Const HalfDuplexMode As Integer = &H20B0130
        Private Const PortMode As Integer = &H2080130
        Private Const TransparentData As Integer = &HFF0C31

        ' Statuses
        Private Const StatusOk As Integer = 0
        Private Const StatusNoAnswer As Integer = 1     ' no encoder at the address, or disconnected
        Private Const StatusUnknown As Integer = 2      ' opcode not known
        Private Const StatusRefused As Integer = 3      ' value out of range or of the wrong size

        ' The encoders' parameters (stored octets by read opcode), by address
        Private Shared Encoders As New Dictionary(Of String, Dictionary(Of Integer, Byte()))

        Private Values As Dictionary(Of Integer, Byte())
        Private Connected As Boolean = True
        Private Serial As Net.Sockets.TcpClient
        Private Subscriber As Action(Of Byte())
        Private SubscriberId As Integer

        ' Address is "service:password@a.b.c.d" or a bare address; the two numbers are not used
        Public Sub New(ByVal Address As String, ByVal Param1 As Integer, ByVal Param2 As Integer)
            Dim Host As String = Mid(Address, InStr(Address, "@") + 1)

            If NetworkScanner.Addresses().Contains(Host) Then
                If Not Encoders.ContainsKey(Host) Then
                    Encoders.Add(Host, NewEncoder(Host))
                End If
                Values = Encoders(Host)
            End If
        End Sub

        Private Shared Function NewEncoder(ByVal Host As String) As Dictionary(Of Integer, Byte())
            Dim Encoder As New Dictionary(Of Integer, Byte())

            Encoder(DeviceName) = Text.Encoding.BigEndianUnicode.GetBytes("Encoder " & Host)
            Encoder(CameraName) = Text.Encoding.BigEndianUnicode.GetBytes("Camera 1")
            Encoder(IPAddress) = Text.Encoding.ASCII.GetBytes(Host)
            Encoder(Baud) = New RcpULong(9600).Data
            Encoder(StopBits) = New Byte() {1}
            Encoder(DataBits) = New Byte() {8}
            Encoder(Parity) = New Byte() {0}            ' none
            Encoder(AppMode) = New Byte() {0}           ' terminal
            Encoder(HalfDuplexMode) = New Byte() {0}    ' full duplex
            Encoder(PortMode) = New Byte() {1}          ' RS232
            Return Encoder
        End Function

        Public Sub disconnect()
            Connected = False
            CloseSerial()
        End Sub

        ' Read form: answers with the stored value
        Public Sub sendRequest(ByVal Timeout As Integer, ByVal OpCode As Integer, ByVal Callback As RcpCallback, ByVal Obj As Object)
            Dim Status As Integer = Check(OpCode)
            Dim Data As Byte() = New Byte() {}

            If Status = StatusOk Then
                Data = Values(OpCode)
            End If
            Post(Caller(), Callback, Obj, Status, 1, OpCode, Data)
        End Sub

        ' Write form: stores a serial setting, or passes serial data on
        Public Sub sendRequest(ByVal Timeout As Integer, ByVal OpCode As Integer, ByVal Payload As RcpPayload, ByVal Callback As RcpCallback, ByVal Obj As Object)
            Dim Status As Integer

            If OpCode = TransparentData Then
                Status = SendSerial(Payload.Data)
            Else
                Status = Check(OpCode - 1)
                If Status = StatusOk AndAlso Not Accepts(OpCode - 1, Payload.Data) Then
                    Status = StatusRefused
                End If
                If Status = StatusOk Then
                    Values(OpCode - 1) = Payload.Data
                End If
            End If
            Post(Caller(), Callback, Obj, Status, 1, OpCode, New Byte() {})
        End Sub

        ' Serial data from the camera reaches Callback while the port is transparent
        Public Function subscribeMessageCallback(ByVal Callback As RcpCallback, ByVal Obj As Object) As Integer
            Dim Context As Threading.SynchronizationContext = Caller()

            Subscriber = Sub(Data As Byte()) Post(Context, Callback, Obj, StatusOk, 2, TransparentData, Data)
            SubscriberId += 1
            Return SubscriberId
        End Function

        Public Sub unsubscribeMessageCallback(ByVal Id As Integer)
            If Id = SubscriberId Then
                Subscriber = Nothing
            End If
        End Sub

        Private Function Check(ByVal OpCode As Integer) As Integer
            If Values Is Nothing Or Not Connected Then
                Return StatusNoAnswer
            ElseIf Not Values.ContainsKey(OpCode) Then
                Return StatusUnknown
            End If
            Return StatusOk
        End Function

        ' Only the serial setup is written, each value as wide as the one stored
        Private Function Accepts(ByVal OpCode As Integer, ByVal Data As Byte()) As Boolean
            Dim Value As Long = 0
            Dim Octet As Byte

            If Data.Length <> Values(OpCode).Length Then
                Return False
            End If
            For Each Octet In Data
                Value = Value * 256 + Octet
            Next
            Select Case OpCode
                Case Baud
                    Return Array.IndexOf(New Long() {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200}, Value) >= 0
                Case StopBits, PortMode
                    Return Value = 1 Or Value = 2
                Case DataBits
                    Return Value >= 5 And Value <= 8
                Case Parity, HalfDuplexMode
                    Return Value <= 2
                Case AppMode
                    Return Value <= 20 Or Value = 255
            End Select
            Return False
        End Function

        ' A port that is not transparent refuses the data. With no camera on the line (nothing at
        ' CAMSET_ENCODER_SERIAL) the bytes are lost, as on a real serial port.
        Private Function SendSerial(ByVal Data As Byte()) As Integer
            Dim Status As Integer = Check(AppMode)
            Dim Peer As String()

            If Status <> StatusOk Then
                Return Status
            ElseIf Values(AppMode)(0) <> 255 Then
                Return StatusRefused
            End If
            Try
                If Serial Is Nothing Then
                    Peer = Split(Environment.GetEnvironmentVariable("CAMSET_ENCODER_SERIAL") & "", ":")
                    Serial = New Net.Sockets.TcpClient(Peer(0), CInt(Peer(1)))
                    Dim Reader As New Threading.Thread(AddressOf ReadSerial)
                    Reader.IsBackground = True
                    Reader.Start(Serial)
                End If
                Serial.GetStream().Write(Data, 0, Data.Length)
            Catch ex As Exception
                CloseSerial()
            End Try
            Return StatusOk
        End Function

        Private Sub CloseSerial()
            If Serial IsNot Nothing Then
                Serial.Close()
                Serial = Nothing
            End If
        End Sub

        ' Runs until the link closes; what arrives while the port is not transparent is dropped
        Private Sub ReadSerial(ByVal Link As Object)
            Dim Buffer(255) As Byte
            Dim Count As Integer
            Dim Data As Byte()
            Dim Deliver As Action(Of Byte())

            Try
                Do
                    Count = DirectCast(Link, Net.Sockets.TcpClient).GetStream().Read(Buffer, 0, Buffer.Length)
                    If Count = 0 Then
                        Exit Do
                    End If
                    Deliver = Subscriber
                    If Values(AppMode)(0) = 255 And Deliver IsNot Nothing Then
                        Data = New Byte(Count - 1) {}
                        Array.Copy(Buffer, Data, Count)
                        Deliver(Data)
                    End If
                Loop
            Catch ex As Exception
                ' Closed by disconnect
            End Try
        End Sub

        ' The caller's synchronization context, or the thread pool's
        Friend Shared Function Caller() As Threading.SynchronizationContext
            Return If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext())
        End Function

        Friend Shared Sub Post(ByVal Context As Threading.SynchronizationContext, ByVal Callback As RcpCallback, ByVal Obj As Object, ByVal Status As Integer, ByVal Action As Integer, ByVal OpCode As Integer, ByVal Data As Byte())
            Dim Hdr As New RcpHeader With {.status = Status, .action = Action, .opCode = OpCode}

            Context.Post(Sub(State As Object) Callback(Obj, Hdr, New RcpInputStream(Data)), Nothing)
        End Sub
    End Class

    Public Class NetworkScanner
        ' The scan ends at once; the three numbers are not used
        Public Shared Sub triggerScan(ByVal Param1 As Integer, ByVal Param2 As Byte, ByVal Param3 As Byte, ByVal Callback As RcpCallback, ByVal Obj As Object)
            RcpClient.Post(RcpClient.Caller(), Callback, Obj, 0, 1, 0, New Byte() {})
        End Sub

        Public Shared Function getDeviceList() As Net.IPAddress()
            Return Addresses().ConvertAll(Of Net.IPAddress)(AddressOf Net.IPAddress.Parse).ToArray()
        End Function

        ' The encoders present: CAMSET_ENCODERS, read at each use
        Friend Shared Function Addresses() As List(Of String)
            Dim List As New List(Of String)
            Dim Address As String

            For Each Address In Split(Environment.GetEnvironmentVariable("CAMSET_ENCODERS") & "", ",")
                If Trim(Address) <> "" Then
                    List.Add(Trim(Address))
                End If
            Next
            Return List
        End Function
    End Class

End Namespace
