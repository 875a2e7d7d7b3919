' STAND-IN: FTDI D2XX driver (a Windows DLL) and its USB serial adapters, compiled into the
' program. The adapters are the host:port addresses in the environment variable
' CAMSET_USB_ADAPTERS (comma-separated; none when unset), each joined over TCP to the camera
' stand-in. Opening an adapter connects its socket; bytes that arrive wait in the socket until
' read. Baud rate, data characteristics and RTS are only recorded, as there is no UART. Each
' adapter's EEPROM user area is blank (zeros), so it never unlocks advanced access.
Module D2XX_Unit_NET

    ' Status values
    Public Const FT_OK As Integer = 0
    Public Const FT_INVALID_HANDLE As Integer = 1
    Public Const FT_DEVICE_NOT_OPENED As Integer = 3
    Public Const FT_IO_ERROR As Integer = 4

    ' Word lengths and parities for FT_SetDataCharacteristics
    Public Const FT_DATA_BITS_7 As Byte = 7
    Public Const FT_DATA_BITS_8 As Byte = 8
    Public Const FT_PARITY_NONE As Byte = 0
    Public Const FT_PARITY_ODD As Byte = 1
    Public Const FT_PARITY_EVEN As Byte = 2
    Public Const FT_PARITY_MARK As Byte = 3
    Public Const FT_PARITY_SPACE As Byte = 4

    ' Bytes in each adapter's EEPROM user area, all zero
    Private Const UserAreaSize As Integer = 64

    ' One entry per listed adapter, in the order of FT_DeviceList. CommListIndex is the adapter's
    ' index in Camset.CommPortList.
    Public Structure FT_DEVICE_LIST
        Dim CommListIndex As Integer
    End Structure

    Public FT_Status As Integer
    Public FT_Handle As Integer
    Public FT_RxQ_Bytes As Integer
    Public FT_Device_Count As Integer
    Public FT_DeviceList As New List(Of FT_DEVICE_LIST)

    Private Class Adapter
        Public Address As String
        Public Link As Net.Sockets.TcpClient
        Public BaudRate As Integer
        Public WordLength As Byte
        Public StopBits As Byte
        Public Parity As Byte
        Public Rts As Boolean
    End Class

    ' The adapters present, read from the environment each time the port list is refreshed. A
    ' handle is the adapter's index + 1.
    Private Adapters As New List(Of Adapter)

    ' The driver writes into the caller's buffer through the address of its first element.
    Private Declare Function CopyMemory Lib "msvcrt" Alias "memcpy" (ByRef Dest As Byte, ByVal Source() As Byte, ByVal Count As IntPtr) As IntPtr

    Private Function ReadAdapters() As List(Of Adapter)
        Dim List As New List(Of Adapter)
        Dim Address As String

        For Each Address In Split(Environment.GetEnvironmentVariable("CAMSET_USB_ADAPTERS") & "", ",")
            If Trim(Address) <> "" Then
                List.Add(New Adapter With {.Address = Trim(Address)})
            End If
        Next

        Return List
    End Function

    ' The open adapter a handle names, or Nothing
    Private Function OpenAdapter(ByVal Handle As Integer) As Adapter
        If Handle < 1 Or Handle > Adapters.Count Then Return Nothing
        If Adapters(Handle - 1).Link Is Nothing Then Return Nothing
        Return Adapters(Handle - 1)
    End Function

    Public Sub GetFTDeviceCount()
        FT_Device_Count = Adapters.Count
    End Sub

    ' Adds one "USB ..." item per adapter to Camset's port list and records where each went.
    Public Sub Refresh_USB_DeviceList()
        Dim Device As FT_DEVICE_LIST
        Dim Index As Integer

        Adapters = ReadAdapters()
        GetFTDeviceCount()
        FT_DeviceList.Clear()
        For Index = 0 To FT_Device_Count - 1
            Device.CommListIndex = Camset.CommPortList.Items.Add("USB " & Adapters(Index).Address)
            FT_DeviceList.Add(Device)
        Next
    End Sub

    Public Function FT_OpenByIndex(ByVal Index As Integer, ByRef Handle As Integer) As Integer
        Dim Address As String = Adapters(Index).Address
        Dim Colon As Integer = InStrRev(Address, ":")

        If Adapters(Index).Link IsNot Nothing Then Return FT_DEVICE_NOT_OPENED
        Try
            Adapters(Index).Link = New Net.Sockets.TcpClient(Left(Address, Colon - 1), CInt(Mid(Address, Colon + 1)))
        Catch ex As Exception
            Return FT_DEVICE_NOT_OPENED
        End Try
        ' Bytes go out at once, as they would on the adapter's serial line.
        Adapters(Index).Link.NoDelay = True
        Handle = Index + 1
        Return FT_OK
    End Function

    Public Function FT_Close(ByVal Handle As Integer) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        Device.Link.Close()
        Device.Link = Nothing
        Return FT_OK
    End Function

    Public Function FT_ClrRts(ByVal Handle As Integer) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        Device.Rts = False
        Return FT_OK
    End Function

    Public Function FT_SetRts(ByVal Handle As Integer) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        Device.Rts = True
        Return FT_OK
    End Function

    Public Function FT_SetBaudRate(ByVal Handle As Integer, ByVal Baud As Integer) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        Device.BaudRate = Baud
        Return FT_OK
    End Function

    Public Function FT_SetDataCharacteristics(ByVal Handle As Integer, ByVal WordLength As Byte, ByVal StopBits As Byte, ByVal Parity As Byte) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        Device.WordLength = WordLength
        Device.StopBits = StopBits
        Device.Parity = Parity
        Return FT_OK
    End Function

    ' RxBytes is the number of received bytes waiting to be read.
    Public Function FT_GetQueueStatus(ByVal Handle As Integer, ByRef RxBytes As Integer) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        RxBytes = Device.Link.Available
        Return FT_OK
    End Function

    ' Buffer is the first byte of the caller's array; up to Count bytes are written from there.
    Public Function FT_Read_Bytes(ByVal Handle As Integer, ByRef Buffer As Byte, ByVal Count As Integer, ByRef BytesReturned As Integer) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)
        Dim Data(Count - 1) As Byte

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        Try
            BytesReturned = Device.Link.Client.Receive(Data, 0, Count, Net.Sockets.SocketFlags.None)
        Catch ex As Exception
            Return FT_IO_ERROR
        End Try
        CopyMemory(Buffer, Data, New IntPtr(BytesReturned))
        Return FT_OK
    End Function

    Public Function FT_Write_Bytes(ByVal Handle As Integer, ByVal Buffer() As Byte, ByVal Count As Integer, ByRef BytesWritten As Integer) As Integer
        Dim Device As Adapter = OpenAdapter(Handle)

        If Device Is Nothing Then Return FT_INVALID_HANDLE
        Try
            BytesWritten = Device.Link.Client.Send(Buffer, 0, Count, Net.Sockets.SocketFlags.None)
        Catch ex As Exception
            Return FT_IO_ERROR
        End Try
        Return FT_OK
    End Function

    Public Function FT_EE_UASize(ByVal Handle As Integer, ByRef Size As Integer) As Integer
        If OpenAdapter(Handle) Is Nothing Then Return FT_INVALID_HANDLE
        Size = UserAreaSize
        Return FT_OK
    End Function

    ' Data is the first byte of the caller's array; the blank user area is copied there.
    Public Function FT_EE_UARead(ByVal Handle As Integer, ByRef Data As Byte, ByVal Length As Integer, ByRef BytesRead As Integer) As Integer
        Dim UserArea(UserAreaSize - 1) As Byte

        If OpenAdapter(Handle) Is Nothing Then Return FT_INVALID_HANDLE
        BytesRead = Math.Min(Length, UserAreaSize)
        CopyMemory(Data, UserArea, New IntPtr(BytesRead))
        Return FT_OK
    End Function

End Module
