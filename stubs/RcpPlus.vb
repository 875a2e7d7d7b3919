Namespace Vcs.RcpPlus
    Public Delegate Sub RcpCallback(ByVal obj As Object, ByVal hdr As RcpHeader, ByVal Ris As RcpInputStream)
    Public Class RcpHeader
        Public status As Integer
        Public action As Integer
        Public opCode As Integer
    End Class
    Public Class RcpInputStream
        Public Function available() As Integer
            Return 0
        End Function
        Public Function readOctet() As Byte
            Return 0
        End Function
        Public Function readULong() As UInteger
            Return 0
        End Function
        Public Function readString() As String
            Return ""
        End Function
        Public Function readWString() As String
            Return ""
        End Function
    End Class
    Public Class RcpOctet
        Public Sub New(ByVal Value As Byte)
        End Sub
    End Class
    Public Class RcpULong
        Public Sub New(ByVal Value As UInteger)
        End Sub
    End Class
    Public Class RcpClient
        Public Sub New(ByVal Address As String, ByVal a As Integer, ByVal b As Integer)
        End Sub
        Public Sub disconnect()
        End Sub
        Public Sub sendRequest(ByVal Timeout As Integer, ByVal OpCode As Integer, ByVal Callback As RcpCallback, ByVal Obj As Object)
        End Sub
        Public Sub sendRequest(ByVal Timeout As Integer, ByVal OpCode As Integer, ByVal Payload As Object, ByVal Callback As RcpCallback, ByVal Obj As Object)
        End Sub
        Public Sub unsubscribeMessageCallback(ByVal Id As Integer)
        End Sub
    End Class
    Public Class NetworkScanner
        Public Shared Sub triggerScan(ByVal a As Integer, ByVal b As Byte, ByVal c As Byte, ByVal Callback As RcpCallback, ByVal Obj As Object)
        End Sub
        Public Shared Function getDeviceList() As System.Net.IPAddress()
            Return Nothing
        End Function
    End Class
End Namespace
