' STAND-IN (skeleton, to be completed): FTDI D2XX driver for the USB adapter.
Module D2XX_Unit_NET

    Public Const FT_OK As Integer = 0
    Public Const FT_DATA_BITS_7 As Byte = 7
    Public Const FT_DATA_BITS_8 As Byte = 8
    Public Const FT_PARITY_NONE As Byte = 0
    Public Const FT_PARITY_ODD As Byte = 1
    Public Const FT_PARITY_EVEN As Byte = 2
    Public Const FT_PARITY_MARK As Byte = 3
    Public Const FT_PARITY_SPACE As Byte = 4

    Public Structure FT_DEVICE_LIST
        Dim CommListIndex As Integer
    End Structure

    Public FT_Status As Integer
    Public FT_Handle As Integer
    Public FT_RxQ_Bytes As Integer
    Public FT_Device_Count As Integer
    Public FT_DeviceList As New List(Of FT_DEVICE_LIST)

    Public Function FT_OpenByIndex(ByVal Index As Integer, ByRef Handle As Integer) As Integer
        Return 1
    End Function
    Public Function FT_Close(ByVal Handle As Integer) As Integer
        Return FT_OK
    End Function
    Public Function FT_ClrRts(ByVal Handle As Integer) As Integer
        Return FT_OK
    End Function
    Public Function FT_SetRts(ByVal Handle As Integer) As Integer
        Return FT_OK
    End Function
    Public Function FT_SetBaudRate(ByVal Handle As Integer, ByVal Baud As Integer) As Integer
        Return FT_OK
    End Function
    Public Function FT_SetDataCharacteristics(ByVal Handle As Integer, ByVal WordLength As Byte, ByVal StopBits As Byte, ByVal Parity As Byte) As Integer
        Return FT_OK
    End Function
    Public Function FT_GetQueueStatus(ByVal Handle As Integer, ByRef RxBytes As Integer) As Integer
        RxBytes = 0
        Return FT_OK
    End Function
    Public Function FT_Read_Bytes(ByVal Handle As Integer, ByRef Buffer As Byte, ByVal Count As Integer, ByRef BytesReturned As Integer) As Integer
        BytesReturned = 0
        Return FT_OK
    End Function
    Public Function FT_Write_Bytes(ByVal Handle As Integer, ByVal Buffer() As Byte, ByVal Count As Integer, ByRef BytesWritten As Integer) As Integer
        BytesWritten = 0
        Return FT_OK
    End Function
    Public Function FT_EE_UASize(ByVal Handle As Integer, ByRef Size As Integer) As Integer
        Size = 0
        Return FT_OK
    End Function
    Public Function FT_EE_UARead(ByVal Handle As Integer, ByRef Data As Byte, ByVal Length As Integer, ByRef BytesRead As Integer) As Integer
        BytesRead = 0
        Return FT_OK
    End Function
    Public Sub GetFTDeviceCount()
        FT_Device_Count = 0
    End Sub
    Public Sub Refresh_USB_DeviceList()
    End Sub

End Module
