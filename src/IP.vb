Option Explicit On

Imports System.Net
Imports Vcs
Imports Vcs.RcpPlus


Module IP

    ' We use the Vcs system form communicaitons with the IP connection from this point on

    Public RCPDevice As RcpClient
    Public CurrentIPSettings As IPDeviceParameters
    Public TempIPSettings As IPDeviceParameters
    Public NewIPByte As Byte
    Public GotIPResponses As Integer
    Public IPAddresses() As IPAddress
    Public RCPRxSubscribeID As Integer

    ''' <summary>
    ''' Scans the network, opens a client to each address found, and lists the devices whose ten
    ''' parameter reads all succeed. DeviceListForDefaultLoader selects which grid is filled and
    ''' which columns it gets. Returns True whenever the scan reported any address, even if no
    ''' device then answered its reads.
    ''' </summary>
    Public Function FindIPDevices(ByVal DeviceListForDefaultLoader As Boolean) As Boolean
        ' Attempts to find IP devices and fills a list

        Dim IPAddressCount As Integer
        Dim RetStatus As Boolean = False
        Dim TimeStamp As DateTime

        ' Start by clearing the grid
        IPDeviceList.IPDeviceGridView.Rows.Clear()

        ' Now send the IP scan request
        NetworkScanner.triggerScan(0, CByte(255), CByte(0), AddressOf ScanCallBack, 0)
        ' Any ScanCallBack call makes this non-zero, which ends the wait below. Otherwise the wait
        ' gives up after about four seconds.
        GotIPResponses = 0

        ' Initialise the time stamp
        TimeStamp = Now

        ' Wait
        Do Until GotIPResponses <> 0 Or DateDiff(DateInterval.Second, TimeStamp, Now) >= 4
            ' Keeps the window painting and responding during the busy wait.
            Application.DoEvents()
        Loop
        Camset.SearchingIPDevicesOnDisplay = False
        Searching_IP_Devices.Close()


        ' AndAlso matters here: IPAddresses can still be Nothing when no scan callback arrived, so
        ' its Length must not be read in that case.
        If GotIPResponses > 0 AndAlso IPAddresses.Length > 0 Then
            ' Go through all the retrieved IP addresses

            For IPAddressCount = 0 To IPAddresses.GetUpperBound(0)
                ' Create a new RCP device to communicate with this IP address
                RCPDevice = New RcpClient(IPAddresses(IPAddressCount).ToString, 0, 1)

                ' TempIPSettings is shared and overwritten for every device, so its fields are
                ' copied into the grid immediately after a successful read, before the next
                ' address. Each client is disconnected at the end of its pass, so after the loop
                ' RCPDevice refers to a disconnected client.
                If GetIPParameters() = True Then
                    ' Add address and device name to the list box
                    If DeviceListForDefaultLoader = True Then
                        ' The default loader grid takes a tick box (initially clear), the address,
                        ' the device name and the text "1".
                        Default_Multiple_MICs.IPDeviceGridView.Rows.Add(False, IPAddresses(IPAddressCount).ToString, TempIPSettings.DeviceName, "1")
                    Else
                        ' The last column reads baud, parity, data bits, stop bits, for example
                        ' "9600, None, 8, 1".
                        IPDeviceList.IPDeviceGridView.Rows.Add(IPAddresses(IPAddressCount).ToString, TempIPSettings.DeviceName, TempIPSettings.CamName, TempIPSettings.SerialPortAppModeString, TempIPSettings.BaudRate & ", " & TempIPSettings.ParityString & ", " & Format(TempIPSettings.DataBits, "") & ", " & Format(TempIPSettings.StopBits, ""))
                    End If
                End If

                ' Close IP connection
                RCPDevice.disconnect()

            Next

            RetStatus = True

        Else

            ' No IP devices found so report success as false

        End If


        Return RetStatus

    End Function

    ''' <summary>
    ''' Sends ten reads and waits about two seconds; returns True only when exactly ten replies were
    ''' counted. GetInfoCallBack places the results in TempIPSettings. Adding or removing a read
    ''' means changing both 10s below.
    ''' </summary>
    Public Function GetIPParameters() As Boolean
        ' This code attempts to find all the IP connection details.
        Dim RetStatus As Boolean
        Dim TimeStamp As DateTime

        ' Read the device name
        RCPDevice.sendRequest(2000, 2364464, AddressOf GetInfoCallBack, 0)

        ' Read the serial port settings
        RCPDevice.sendRequest(2000, 32571696, AddressOf GetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 41814064, AddressOf GetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 41943344, AddressOf GetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 41877808, AddressOf GetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 42008880, AddressOf GetInfoCallBack, 0)

        ' Camera name and current IP address
        RCPDevice.sendRequest(2000, 1643568, AddressOf GetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 8130608, AddressOf GetInfoCallBack, 0)

        ' Half duplex mode and port mode
        RCPDevice.sendRequest(2000, 34275632, AddressOf GetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 34079024, AddressOf GetInfoCallBack, 0)


        GotIPResponses = 0

        ' Initialise the time stamp
        TimeStamp = Now

        ' Wait
        Do Until GotIPResponses >= 10 Or DateDiff(DateInterval.Second, TimeStamp, Now) >= 2
            Application.DoEvents()
        Loop
        ' A failed read resets the count to 0 in GetInfoCallBack, so the batch falls short of ten
        ' and this returns False.
        If GotIPResponses = 10 Then
            RetStatus = True
        Else
            RetStatus = False
        End If
        Return RetStatus

    End Function


    ''' <summary>
    ''' Opens the device at IPString ("service:password@a.b.c.d" or a bare address), keeps its serial
    ''' setup in CurrentIPSettings for CloseIPConnection to write back, sets its port to transparent,
    ''' full duplex, RS485 / 422 with Cam-set's port settings, and subscribes the receive callback.
    ''' A failed read or write closes the client again and returns False.
    ''' </summary>
    Public Function CreateIPCommsLink(ByVal IPString As String) As Boolean

        RCPDevice = New RcpClient(IPString, 0, 1)

        If GetIPParameters() = False Then
            RCPDevice.disconnect()
            Return False
        End If
        CurrentIPSettings = TempIPSettings
        CurrentIPSettings.IPString = IPString

        ' App mode 255 (transparent), full duplex 0 and port mode 2 as SetupCommPort sends them
        If SetupIPPort(CStr(Camset.SerialPort.BaudRate), CByte(Camset.SerialPort.StopBits), CStr(Camset.SerialPort.Parity), CByte(Camset.SerialPort.DataBits), 255, 0, 2) = False Then
            RCPDevice.disconnect()
            Return False
        End If

        RCPRxSubscribeID = RCPDevice.subscribeMessageCallback(AddressOf Camset.IPRxDataCallBack, 0)
        CurrentIPSettings.Connected = True

        Return True

    End Function


    ''' <summary>
    ''' Writes the serial settings held in CurrentIPSettings back while still connected, then drops
    ''' the receive subscription and the connection. Returns the result of the write, but the
    ''' connection is closed either way.
    ''' </summary>
    Public Function CloseIPConnection() As Boolean

        Dim RetStatus As Boolean

        ' SetupIPPort takes the parity as the serial port's number (None 0, Odd 1, Even 2), and the
        ' device numbers it None 0, Even 1, Odd 2.
        RetStatus = IP.SetupIPPort(CurrentIPSettings.BaudRate, CurrentIPSettings.StopBits, Choose(CurrentIPSettings.Parity + 1, "0", "2", "1"), CurrentIPSettings.DataBits, CurrentIPSettings.SerialPortAppMode, CurrentIPSettings.HalfDuplexMode, CurrentIPSettings.SerialPortMode)
        RCPDevice.unsubscribeMessageCallback(RCPRxSubscribeID)
        Camset.Delay(1000)
        RCPDevice.disconnect()
        CurrentIPSettings.Connected = False

        Return RetStatus

    End Function


    ''' <summary>
    ''' Writes seven serial settings and counts only the writes acknowledged with status 0. If fewer
    ''' than seven are acknowledged within about two seconds, it shows an error and returns False.
    ''' Baud must be numeric text, because CUInt throws on anything else.
    ''' </summary>
    Public Function SetupIPPort(ByVal Baud As String, ByVal StopBits As Byte, ByVal Parity As String, ByVal DataBits As Byte, ByVal PortAppMode As Byte, ByVal HalfDuplexMode As Byte, ByVal PortMode As Byte) As Boolean
        ' This code is used to set up the serial port of the IP device

        Dim ParitySetting As Integer
        Dim RetStatus As Boolean = True
        Dim TimeStamp As DateTime

        ' Get parity
        Select Case Parity
            ' Parity is matched as the text "0", "1" or "2", with "1" and "2" swapped on the way
            ' out: "2" is sent as 1 and "1" as 2. Any other text leaves ParitySetting at 0.
            Case "0"
                ParitySetting = 0
            Case "2"
                ParitySetting = 1
            Case "1"
                ParitySetting = 2
        End Select

        ' Setup the serial port baud rates
        RCPDevice.sendRequest(2000, 41814065, New RcpULong(CUInt(Baud)), AddressOf SetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 41943345, New RcpOctet(StopBits), AddressOf SetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 42008881, New RcpOctet(CByte(ParitySetting)), AddressOf SetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 41877809, New RcpOctet(DataBits), AddressOf SetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 32571697, New RcpOctet(PortAppMode), AddressOf SetInfoCallBack, 0)

        ' Half duplex mode and port mode
        RCPDevice.sendRequest(2000, 34275633, New RcpOctet(HalfDuplexMode), AddressOf SetInfoCallBack, 0)
        RCPDevice.sendRequest(2000, 34079025, New RcpOctet(PortMode), AddressOf SetInfoCallBack, 0)


        GotIPResponses = 0

        ' Initialise the time stamp
        TimeStamp = Now

        ' Wait
        Do Until GotIPResponses >= 7 Or DateDiff(DateInterval.Second, TimeStamp, Now) >= 2
            Application.DoEvents()
        Loop
        If GotIPResponses <> 7 Then

            ' show error message
            MsgBox("Configuring the device " & CurrentIPSettings.IPString & " has failed, check connections,password and retry", MsgBoxStyle.OkOnly, "Error")

            RetStatus = False
        End If

        Return RetStatus

    End Function


    ''' <summary>
    ''' Replaces IPAddresses with the scanner's full list on every call and counts the call, which
    ''' ends the wait in FindIPDevices.
    ''' </summary>
    Public Sub ScanCallBack(ByVal obj As Object, ByVal hdr As RcpHeader, ByVal Ris As Vcs.RcpPlus.RcpInputStream)
        ' This code is called when a IP scan is done

        IPAddresses = NetworkScanner.getDeviceList
        GotIPResponses = GotIPResponses + 1

    End Sub

    ''' <summary>
    ''' Refused writes are not counted, so a single refusal makes SetupIPPort report failure.
    ''' </summary>
    Private Sub SetInfoCallBack(ByVal obj As Object, ByVal hdr As RcpHeader, ByVal Ris As Vcs.RcpPlus.RcpInputStream)
        ' This code is called when we write to IP or Change anything

        ' Check for error
        If hdr.status = 0 Then
            GotIPResponses = GotIPResponses + 1
        End If

    End Sub

    Private Sub GetInfoCallBack(ByVal obj As Object, ByVal hdr As RcpHeader, ByVal Ris As Vcs.RcpPlus.RcpInputStream)
        ' This code is called when a parameter is read

        If hdr.status <> 0 Then
            ' Zeroing the count, rather than merely skipping this reply, makes GetIPParameters
            ' fail for the whole batch.
            GotIPResponses = 0
            Exit Sub
        End If

        ' Only replies with action 1 are decoded. Other replies return without being counted.
        If hdr.action <> 1 Then
            Exit Sub
        End If

        ' Each decoded reply adds one to the count. These ten opcodes match the ten reads sent by
        ' GetIPParameters.
        Select Case hdr.opCode

            Case 2364464
                TempIPSettings.DeviceName = Ris.readWString
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 32571696 ' Comm APPMode
                TempIPSettings.SerialPortAppMode = Ris.readOctet
                GotIPResponses = GotIPResponses + 1
                ' Codes 16 to 18, and any code not listed, show as "Other".
                Select Case TempIPSettings.SerialPortAppMode
                    Case 0
                        TempIPSettings.SerialPortAppModeString = "Terminal"
                    Case 1
                        TempIPSettings.SerialPortAppModeString = "Sony EVI-D30/31"
                    Case 2
                        TempIPSettings.SerialPortAppModeString = "Canon VCC1"
                    Case 3
                        TempIPSettings.SerialPortAppModeString = "Pelco P"
                    Case 4
                        TempIPSettings.SerialPortAppModeString = "Bosch Dome"
                    Case 5
                        TempIPSettings.SerialPortAppModeString = "VT VTP4x"
                    Case 6
                        TempIPSettings.SerialPortAppModeString = "Panasonic CS850"
                    Case 7
                        TempIPSettings.SerialPortAppModeString = "Sensormatic"
                    Case 8
                        TempIPSettings.SerialPortAppModeString = "CBC SMD 12P"
                    Case 9
                        TempIPSettings.SerialPortAppModeString = "CBC SMD 12PII"
                    Case 10
                        TempIPSettings.SerialPortAppModeString = "CBC SMD 20P"
                    Case 11
                        TempIPSettings.SerialPortAppModeString = "Ultrak KD6"
                    Case 12
                        TempIPSettings.SerialPortAppModeString = "Sony D-100"
                    Case 13
                        TempIPSettings.SerialPortAppModeString = "MIC 300 IP"
                    Case 14
                        TempIPSettings.SerialPortAppModeString = "Bosch TC8x00"
                    Case 15
                        TempIPSettings.SerialPortAppModeString = "Canon VC-C4R"
                    Case 19
                        TempIPSettings.SerialPortAppModeString = "Pelco D"
                    Case 20
                        TempIPSettings.SerialPortAppModeString = "HSPT"
                    Case 255
                        TempIPSettings.SerialPortAppModeString = "Transparent"
                    Case Else
                        TempIPSettings.SerialPortAppModeString = "Other"
                End Select
                Exit Sub

            Case 41814064
                ' Check Baud rate
                TempIPSettings.BaudRate = Format(Ris.readULong, "")
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 41943344
                ' Check Stop bits
                TempIPSettings.StopBits = Format(Ris.readOctet, "")
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 41877808
                ' Check Data bits
                TempIPSettings.DataBits = Format(Ris.readOctet, "")
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 42008880
                ' Check Parity
                TempIPSettings.Parity = Ris.readOctet
                Select Case TempIPSettings.Parity
                    Case 0
                        TempIPSettings.ParityString = "None"
                    Case 1
                        TempIPSettings.ParityString = "Even"
                    Case 2
                        TempIPSettings.ParityString = "Odd"
                    Case Else
                        TempIPSettings.ParityString = "X"
                End Select
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 1643568
                ' Cam name
                TempIPSettings.CamName = Ris.readWString
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 8130608
                ' Current IP
                TempIPSettings.IPString = Ris.readString
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 34275632
                ' Half Duplex Mode
                TempIPSettings.HalfDuplexMode = Ris.readOctet
                Select Case TempIPSettings.HalfDuplexMode
                    Case 0
                        TempIPSettings.HalfDuplexModeString = "Full Duplex"
                    Case 1
                        TempIPSettings.HalfDuplexModeString = "Half Duplex"
                    Case 2
                        TempIPSettings.HalfDuplexModeString = "Half Duplex (Buffered)"
                    Case Else
                        TempIPSettings.ParityString = "Invalid"
                End Select
                GotIPResponses = GotIPResponses + 1
                Exit Sub

            Case 34079024
                ' Port Mode
                TempIPSettings.SerialPortMode = Ris.readOctet
                Select Case TempIPSettings.SerialPortMode
                    Case 1
                        TempIPSettings.SerialPortModeString = "RS232"
                    Case 2
                        TempIPSettings.SerialPortModeString = "RS485 / 422"
                    Case Else
                        TempIPSettings.ParityString = "Invalid"
                End Select
                GotIPResponses = GotIPResponses + 1
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Handles a failed send: closes the device connection, then returns the main form to its
    ''' not-connected state with the serial port list enabled and "Close" selected.
    ''' </summary>
    Public Sub IPTransmitFail()

        RCPDevice.unsubscribeMessageCallback(RCPRxSubscribeID)
        Camset.Delay(1000)
        CloseIPConnection()
        CurrentIPSettings.Connected = False

        Camset.CurrentIPAddressText.Text = "Not Connected"
        Camset.CommsConnection = 0
        Camset.DisconnectIPDeviceButton.Enabled = False
        Camset.CommPortList.Enabled = True
        Camset.CommPortList.SelectedItem = "Close"

    End Sub


End Module
