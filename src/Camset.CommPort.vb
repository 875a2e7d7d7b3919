' Opens, switches and closes the form's link to a device, which can be a COM port, a USB device
' through D2XX_Unit_NET or an IP link. CommsConnection records which link is open: 1 for COM, 2
' for USB, 3 for IP and 0 for none. Choosing an entry in CommPortList first closes the current
' link and then opens the one chosen. GotData reads whatever the active link delivers and passes
' each byte to the one receiver chosen by IncomingDataFor. Delay gives a wait that keeps events
' running, used before a COM port is closed.
Partial Public Class Camset
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GotData compares this with ProtocolClassReceive, ProgrammerReceive, BootSetupReceive and
    ''' SetupMenuReceive; bytes arriving while it matches none of them are dropped.
    ''' </summary>
    Public IncomingDataFor As Integer
    Public StopComms As Boolean

    ''' <summary>
    ''' Link kind: 0 none, 1 COM, 2 USB, 3 IP; GotData and the list handler both branch on it.
    ''' </summary>
    Public CommsConnection As Byte
    Public Const TwoWire As Integer = 2

    Private Sub CommPortList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommPortList.SelectedIndexChanged
        Dim DeviceCount As Object
        Dim Device As D2XX_Unit_NET.FT_DEVICE_LIST

        ' When EnableListChanges is False the whole change is ignored, including the buffer clear
        ' and the setup file save.
        If EnableListChanges = True Then
            TransmitStatusLabel.Text = "Transmit :: "
            ReceiveStatusLabel.Text = "Receive :: "

            If CommsConnection = 1 Then  'COM Port
                ' StopComms is raised and events are pumped for 500 ms before the COM port is
                ' closed.
                StopComms = True
                Delay(500)
                SerialPort.Close()
                CommsConnection = 0

            ElseIf CommsConnection = 2 Then  'USB Port
                ' The timer is stopped before the handle is closed so it stops firing first.
                UsbReadTimer.Enabled = False
                D2XX_Unit_NET.FT_Status = D2XX_Unit_NET.FT_Close(D2XX_Unit_NET.FT_Handle)
                CommsConnection = 0

            End If

            If CommPortList.SelectedItem <> Nothing Then
                ' By this point the teardown above has already set CommsConnection to 0, so this
                ' only closes the COM port again.
                If CommPortList.SelectedItem = "Close" Then
                    StopComms = True
                    Delay(500)

                    SerialPort.Close()
                    CommsConnection = 0

                ElseIf CommPortList.SelectedItem = "IP" Then
                    StopComms = False
                    CommsConnection = 3

                    Me.Enabled = False
                    ' Presetting Cancel makes a dialog closed without an explicit result count as
                    ' a cancel.
                    IPDeviceList.DialogResult = Windows.Forms.DialogResult.Cancel
                    Select Case IPDeviceList.ShowDialog()
                        Case Windows.Forms.DialogResult.Cancel
                            CommsConnection = 0
                            ' Setting SelectedItem raises SelectedIndexChanged again if the index
                            ' changes, and that call runs the Close branch.
                            CommPortList.SelectedItem = "Close"
                            CurrentIPAddressText.Text = "Not Connected"

                        Case Windows.Forms.DialogResult.OK
                            If IP.CreateIPCommsLink(CurrentIPSettings.IPString) = True Then
                                CurrentIPAddressText.Text = CurrentIPSettings.IPString
                                ' The port list stays locked for as long as the IP link is up.
                                CommPortList.Enabled = False
                                DisconnectIPDeviceButton.Enabled = True
                                ShowVideoButton.Enabled = True
                            Else
                                CommsConnection = 0
                                CommPortList.SelectedItem = "Close"
                                CurrentIPAddressText.Text = "Not Connected"
                            End If

                    End Select
                    Me.Enabled = True

                ElseIf CommPortList.SelectedItem.SubString(0, 3) = "USB" Then
                    ' The position in FT_DeviceList is used as the D2XX open index, so if the
                    ' matching entry is the third one, DeviceCount is 2.
                    DeviceCount = 0

                    For Each Device In D2XX_Unit_NET.FT_DeviceList
                        If Device.CommListIndex = CommPortList.SelectedIndex Then

                            'Open by Index
                            D2XX_Unit_NET.FT_Status = D2XX_Unit_NET.FT_OpenByIndex(DeviceCount, D2XX_Unit_NET.FT_Handle)

                            If D2XX_Unit_NET.FT_Status <> D2XX_Unit_NET.FT_OK Then
                                ' The message box appears only once UniversalCamsetBooted is True.
                                ' Clearing the selection and exiting skips the buffer clear and
                                ' the setup file save.
                                If UniversalCamsetBooted = True Then
                                    MsgBox("Failed to open to USB device.  Attempt the following:" & vbNewLine & vbNewLine & "  - Disconnect and re-connect USB device" & vbNewLine & "  - Disconnect from virtual comm port if in use by another application.", , "Error")
                                End If
                                CommPortList.SelectedItem = Nothing
                                Exit Sub
                            Else
                                StopComms = False
                                CommsConnection = 2

                                ' Passes the COM port's current baud, parity, data bits and stop
                                ' bits to SetupCommPort.
                                SetupCommPort(SerialPort.BaudRate, SerialPort.Parity, SerialPort.DataBits, SerialPort.StopBits)

                                ' RTS is cleared for four-wire and two-wire and set for
                                ' half-duplex. If none of the three is checked, RTS is left as it
                                ' was.
                                If CamsetSettings.FourWire.Checked Then
                                    'four-wire 
                                    D2XX_Unit_NET.FT_Status = D2XX_Unit_NET.FT_ClrRts(D2XX_Unit_NET.FT_Handle)

                                ElseIf CamsetSettings.TwoWire.Checked Then
                                    'two-wire
                                    D2XX_Unit_NET.FT_Status = D2XX_Unit_NET.FT_ClrRts(D2XX_Unit_NET.FT_Handle)

                                ElseIf CamsetSettings.HalfDuplex.Checked Then
                                    'Half-duplex
                                    D2XX_Unit_NET.FT_Status = D2XX_Unit_NET.FT_SetRts(D2XX_Unit_NET.FT_Handle)
                                End If

                                UsbReadTimer.Enabled = True
                                ' USB uses a DefaultWait of 200 and COM uses 120.
                                DefaultWait = 200
                                Exit For
                            End If
                        End If

                        DeviceCount = DeviceCount + 1
                    Next Device

                Else
                    ' Any other entry is taken as a COM port name. If Open fails, control jumps to
                    ' PortError, which clears the selection.
                    SerialPort.PortName = CommPortList.SelectedItem
                    On Error GoTo PortError
                    SerialPort.Open()
                    StopComms = False
                    DefaultWait = 120
                    CommsConnection = 1
                    ' Mono raises no DataReceived event, so on Linux the read timer polls the port.
                    If Environment.OSVersion.Platform = PlatformID.Unix Then UsbReadTimer.Enabled = True

                End If

            End If

            ' Reached after every change handled here except a failed USB or COM open, which exits
            ' earlier.
            ClearSerialPortBuffers()

            If UniversalCamsetBooted = True Then
                UpdateUCSetupFile()
            End If

        End If

        Exit Sub
PortError:
        If UniversalCamsetBooted = True Then
            MsgBox("Comm Port already in use", , "Error")
        End If
        CommPortList.SelectedItem = Nothing
        Exit Sub

    End Sub

    ''' <summary>
    ''' This event runs off the UI thread. BeginInvoke queues one read on the UI thread per byte
    ''' waiting now and does not wait for it, so a port close on the UI thread, which waits for this
    ''' thread, cannot deadlock. Each GotData call reads one COM byte if one is still waiting.
    ''' </summary>
    Private Sub SerialPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        Dim Count As Integer

        ' The count is fixed on entry, so 4 waiting bytes queue 4 calls. Bytes that arrive later
        ' raise another event.
        For Count = 1 To SerialPort.BytesToRead
            BeginInvoke(New EventHandler(AddressOf GotData))
        Next Count

    End Sub

    Public Sub GotData(ByVal s As Object, ByVal e As EventArgs)
        Dim data As Byte
        Dim ReadCount As Integer
        Dim Count As Integer
        Dim DiscardData As Boolean
        ' The upper bound is FT_RxQ_Bytes, which gives FT_RxQ_Bytes + 1 elements. Only the USB
        ' branch uses this buffer.
        Dim ReadBuffer(D2XX_Unit_NET.FT_RxQ_Bytes) As Byte

        DiscardData = False

        If CommsConnection = 1 Then
            If SerialPort.BytesToRead = 0 Then Exit Sub
            data = SerialPort.ReadByte

            ' DiscardData True marks that the single byte now in data is forwarded by the block at
            ' the end.
            DiscardData = True

        ElseIf CommsConnection = 3 Then
            ' Forwards whatever byte NewIPByte holds at the time of the call.
            data = NewIPByte
            DiscardData = True

        ElseIf CommsConnection = 2 Then
            ' Requests FT_RxQ_Bytes bytes; ReadCount returns how many arrived and each one is
            ' dispatched in turn. A failed read drops the call silently, and a ReadCount of 0
            ' dispatches nothing.
            D2XX_Unit_NET.FT_Status = D2XX_Unit_NET.FT_Read_Bytes(D2XX_Unit_NET.FT_Handle, ReadBuffer(0), D2XX_Unit_NET.FT_RxQ_Bytes, ReadCount)

            If D2XX_Unit_NET.FT_Status <> D2XX_Unit_NET.FT_OK Then
                Exit Sub
            Else
                For Count = 0 To ReadCount - 1
                    data = ReadBuffer(Count)

                    Select Case IncomingDataFor
                        Case ProtocolClassReceive
                            Protocol.ReceiveData(data)
                        Case ProgrammerReceive
                            Programmer.ReceiveData(data)
                        Case BootSetupReceive
                            BootSetup.ReceiveData(data)
                        Case SetupMenuReceive
                            Setup_Menu_Explorer.ReceiveData(data)
                    End Select
                Next
            End If
        End If

        If DiscardData = True Then
            Select Case IncomingDataFor
                Case ProtocolClassReceive
                    Protocol.ReceiveData(data)
                Case ProgrammerReceive
                    Programmer.ReceiveData(data)
                Case BootSetupReceive
                    BootSetup.ReceiveData(data)
                Case SetupMenuReceive
                    Setup_Menu_Explorer.ReceiveData(data)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The wait is a busy loop that calls DoEvents, so other handlers, including ones that call
    ''' Delay again, can run before it returns. An mSec of 0 or less returns at once.
    ''' </summary>
    Public Sub Delay(ByVal mSec As Integer)
        Dim dblSecs As Double
        dblSecs = DateAndTime.Timer
        ' Timer counts seconds, so 500 ms waits until 0.5 s have elapsed, taken modulo one day so a
        ' wait that crosses midnight still ends. DoEvents keeps events running meanwhile.
        Do While ((DateAndTime.Timer - dblSecs + 86400) Mod 86400) < mSec / 1000
            Application.DoEvents()
        Loop
    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clears RunPotTest.
        RunPotTest = False
    End Sub

    Private Sub CamsetBaudRateList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CamsetBaudRateList.SelectedIndexChanged
        ' Val reads the leading number of the item, so "9600" becomes 9600. The new baud rate is
        ' applied even when EnableListChanges is False, and only the setup file save depends on
        ' that flag.
        SetupCommPort(Val(CamsetBaudRateList.SelectedItem), SerialPort.Parity, SerialPort.DataBits, SerialPort.StopBits)

        If EnableListChanges = True Then
            UpdateUCSetupFile()
        End If
    End Sub

End Class
