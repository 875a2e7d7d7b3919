Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' The IP encoder: choosing "IP" in the port list (the IPDeviceList dialog), the link it makes,
''' disconnecting (the DisconnectIPDevice dialog) and the video window. The encoder stand-in plays
''' 127.0.0.1 (CAMSET_ENCODERS) and passes its serial data to the camera stand-in.
''' </summary>
Public Class IPTests

    <Fact>
    Public Sub EncoderIsListedAndCarriesTheCamera()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          ConnectToEncoder()

                          ' CommsConnection reads 3 once ConnectToEncoder has linked and 0 once
                          ' the link is closed. LeaveEncoder tests for the same 3.
                          Assert.Equal(3, CInt(Forms.Camset.CommsConnection))
                          Assert.EndsWith("@127.0.0.1", Forms.Camset.CurrentIPAddressText.Text)
                          ' While the IP link is open, the serial port list cannot be used, and
                          ' only the disconnect button leads back.
                          Assert.False(Forms.Camset.CommPortList.Enabled)
                          Assert.True(Forms.Camset.DisconnectIPDeviceButton.Enabled)
                          ' The encoder's port now passes the camera's frames at the protocol's settings.
                          Assert.True(IP.GetIPParameters())
                          Assert.Equal("Transparent", IP.TempIPSettings.SerialPortAppModeString)
                          Assert.Equal("9600", IP.TempIPSettings.BaudRate)
                          Assert.Equal("Odd", IP.TempIPSettings.ParityString)
                          ClearCameraLog()
                          Assert.InRange(ReadTemperature(), 19.0, 40.0)
                          Assert.True(CameraLogged("<- 010A6~00"))
                      Finally
                          ' The program is started once for the whole run, so the link is closed
                          ' and the serial port reopened even when an assertion fails. Otherwise
                          ' later tests would start on the IP link.
                          LeaveEncoder()
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub DisconnectWritesThePreviousSetupBackToTheEncoder()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      ' EncoderSetup scans with clients of its own, so it runs only before the
                      ' link is opened and after it is closed.
                      Dim Before As String = EncoderSetup()
                      Dim Shown As String = Nothing
                      Try
                          ConnectToEncoder()
                          InDialog(Sub() Forms.Camset.DisconnectIPDeviceButton.PerformClick(),
                                   Sub(Dialog)
                                       With Forms.DisconnectIPDevice
                                           ' The five dialog fields are joined in the same
                                           ' "function | baud, parity, data bits, stop bits" shape
                                           ' that EncoderSetup returns, so the two strings can be
                                           ' compared directly.
                                           Shown = .PreviousPortFunction.Text & " | " & .PreviousBaud.Text & ", " & .PreviousParity.Text & ", " & .PreviousDataBits.Text & ", " & .PreviousStopBits.Text
                                           Assert.True(.PreviousSetupRadio.Checked)
                                           .ApplyButton.PerformClick()
                                       End With
                                   End Sub)

                          ' The dialog offered exactly what the encoder held before the link, and
                          ' at 491 the encoder holds it again once Apply has written it back.
                          Assert.Equal(Before, Shown)
                          Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                          Assert.Equal("Not Connected", Forms.Camset.CurrentIPAddressText.Text)
                          Assert.True(Forms.Camset.CommPortList.Enabled)
                          ' Disconnecting sets the port list to "Close" rather than reopening the
                          ' serial port; LeaveEncoder and UseCamera reopen it.
                          Assert.Equal("Close", Forms.Camset.CommPortList.SelectedItem)
                          Assert.False(Forms.Camset.DisconnectIPDeviceButton.Enabled)
                          Assert.Equal(Before, EncoderSetup())
                      Finally
                          LeaveEncoder()
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' A manual setup chosen on disconnecting is what the encoder keeps: Ultrak KD6 is 9600 baud,
    ''' even parity, 8 data bits, 1 stop bit.
    ''' </summary>
    <Fact>
    Public Sub DisconnectWritesAManualSetupToTheEncoder()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          ConnectToEncoder()
                          InDialog(Sub() Forms.Camset.DisconnectIPDeviceButton.PerformClick(),
                                   Sub(Dialog)
                                       With Forms.DisconnectIPDevice
                                           ' The manual radio is checked first so that the manual
                                           ' combos, not the previous setup, are applied.
                                           .ManualSetupRadio.Checked = True
                                           .ManualPortFunctionCombo.SelectedItem = "Ultrak KD6"
                                           ' Choosing the function fills the parity by itself; the
                                           ' test sets neither baud nor parity.
                                           Assert.Equal("Even", .ManualParityCombo.SelectedItem)
                                           .ApplyButton.PerformClick()
                                       End With
                                   End Sub)

                          Assert.Equal("Ultrak KD6 | 9600, Even, 8, 1", EncoderSetup())
                      Finally
                          LeaveEncoder()
                          ' Back to the encoder's own setup: terminal, 9600, no parity, 8, 1.
                          ConnectToEncoder()
                          InDialog(Sub() Forms.Camset.DisconnectIPDeviceButton.PerformClick(),
                                   Sub(Dialog)
                                       With Forms.DisconnectIPDevice
                                           .ManualSetupRadio.Checked = True
                                           .ManualPortFunctionCombo.SelectedItem = "Terminal"
                                           .ManualBaudCombo.SelectedItem = "9600"
                                           .ApplyButton.PerformClick()
                                       End With
                                   End Sub)
                          ' Disconnecting leaves the port list on "Close", so the serial port is
                          ' chosen again.
                          UseCamera("300/400/440", "FV")
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub CancellingTheDeviceListLeavesNoLink()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      ' Choosing "IP" opens the device list as a modal dialog, so the choice is
                      ' the step InDialog runs, and the handler does its work inside that dialog.
                      InDialog(Sub() Forms.Camset.CommPortList.SelectedItem = "IP",
                               Sub(Dialog) Forms.IPDeviceList.CancelIPDeviceButton.PerformClick())

                      Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                      Assert.Equal("Close", Forms.Camset.CommPortList.SelectedItem)
                      Assert.Equal("Not Connected", Forms.Camset.CurrentIPAddressText.Text)
                      ' After the cancelled device list, the main window must be usable again.
                      Assert.True(Forms.Camset.Enabled)
                      Assert.False(Forms.Camset.DisconnectIPDeviceButton.Enabled)
                      UseCamera("300/400/440", "FV")
                  End Sub)
    End Sub

    ''' <summary>
    ''' A typed address with boxes left empty is refused with a message, and the dialog stays; a
    ''' whole address where no encoder answers makes no link.
    ''' </summary>
    <Fact>
    Public Sub ATypedAddressWithEmptyBoxesOrNoEncoderIsRefused()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Dim Message As String = Nothing
                      Try
                          InDialog(Sub() Forms.Camset.CommPortList.SelectedItem = "IP",
                                   Sub(Dialog)
                                       With Forms.IPDeviceList
                                           ' With the specify radio checked, Select uses the four
                                           ' typed boxes instead of a row from a scan.
                                           .SpecifyIPAddressRadio.Checked = True
                                           .IPAddress1Text.Text = "127"
                                           .IPAddress2Text.Text = ""
                                           .IPAddress3Text.Text = ""
                                           .IPAddress4Text.Text = ""
                                           ' This nested dialog is the message box shown over the
                                           ' device list, which is still open.
                                           InDialog(Sub() .SelectIPDeviceButton.PerformClick(),
                                                    Sub(Box)
                                                        Message = MessageText(Box)
                                                        PressButton(Box, "OK")
                                                    End Sub)
                                           ' After the refusal, the device list is still up, so
                                           ' the address can be corrected in the same dialog.
                                           Assert.True(Dialog.Visible)
                                           .IPAddress2Text.Text = "0"
                                           .IPAddress3Text.Text = "0"
                                           .IPAddress4Text.Text = "2"
                                           .SelectIPDeviceButton.PerformClick()
                                       End With
                                   End Sub)

                          ' Message holds the text from the first, refused attempt; the asserts
                          ' after it show that the second attempt made no link.
                          Assert.Contains("ensure all values are numeric", Message)
                          Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                          Assert.Equal("Close", Forms.Camset.CommPortList.SelectedItem)
                          Assert.Equal("Not Connected", Forms.Camset.CurrentIPAddressText.Text)
                          Assert.True(Forms.Camset.CommPortList.Enabled)
                      Finally
                          ' The device list form is used again by later tests, so it is put back
                          ' on scanning even when the test fails.
                          Forms.IPDeviceList.ScanNetworkRadio.Checked = True
                          UseCamera("300/400/440", "FV")
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub AScanThatFindsNoEncoderAndASelectWithNoDeviceSaySo()
        Try
            OnProgram(Sub()
                          UseCamera("300/400/440", "FV")
                          ' With CAMSET_ENCODERS removed, the scan has no encoder to find.
                          Environment.SetEnvironmentVariable("CAMSET_ENCODERS", Nothing)
                          Dim Message As String = Nothing
                          Dim SelectMessage As String = Nothing
                          InDialog(Sub() Forms.Camset.CommPortList.SelectedItem = "IP",
                                   Sub(Dialog)
                                       InDialog(Sub() Forms.IPDeviceList.ListIPDevicesButton.PerformClick(),
                                                Sub(Box)
                                                    Message = MessageText(Box)
                                                    PressButton(Box, "OK")
                                                End Sub)
                                       ' The grid stays empty, so the Select below has no row to
                                       ' use.
                                       Assert.Equal(0, Forms.IPDeviceList.IPDeviceGridView.Rows.Count)
                                       InDialog(Sub() Forms.IPDeviceList.SelectIPDeviceButton.PerformClick(),
                                                Sub(Box)
                                                    SelectMessage = MessageText(Box)
                                                    PressButton(Box, "OK")
                                                End Sub)
                                       ' Neither message closes the device list. Cancelling it at
                                       ' the next step is what ends the outer InDialog.
                                       Assert.True(Dialog.Visible)
                                       Forms.IPDeviceList.CancelIPDeviceButton.PerformClick()
                                   End Sub)

                          Assert.Contains("No Devices Found", Message)
                          Assert.Contains("No IP device selected", SelectMessage)
                          Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                          UseCamera("300/400/440", "FV")
                      End Sub)
        Finally
            ' This runs outside OnProgram and in a Finally, so later tests get the encoder back
            ' even if the steps threw.
            Environment.SetEnvironmentVariable("CAMSET_ENCODERS", "127.0.0.1")
        End Try
    End Sub

    ''' <summary>
    ''' A send the encoder refuses (its port is no longer transparent) is reported, and the link
    ''' is closed with the encoder's previous setup written back.
    ''' </summary>
    <Fact>
    Public Sub ARefusedSendClosesTheLink()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      ' The setup is read before connecting, for EncoderSetup needs no open link,
                      ' and so that it can be compared once the failure has closed the link.
                      Dim Before As String = EncoderSetup()
                      Dim Message As String = Nothing
                      Try
                          ConnectToEncoder()
                          ' Someone else sets the encoder's port back to terminal mode.
                          Assert.True(IP.SetupIPPort("9600", 1, "1", 8, 0, 0, 2))

                          ' The temperature read is the send that fails; its error box appears
                          ' inside that step, so the read is what InDialog runs.
                          InDialog(Sub() ReadTemperature(),
                                   Sub(Box)
                                       Message = MessageText(Box)
                                       PressButton(Box, "OK")
                                   End Sub)
                          Assert.Contains("Error transmiting over IP", Message)
                          Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                          Assert.Equal("Not Connected", Forms.Camset.CurrentIPAddressText.Text)
                          Assert.Equal("Close", Forms.Camset.CommPortList.SelectedItem)
                          ' Closing the link after the failed send wrote the encoder's earlier
                          ' setup back, just as a deliberate disconnect does.
                          Assert.Equal(Before, EncoderSetup())
                      Finally
                          LeaveEncoder()
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub VideoWindowShowsTheEncoderAndSavesAFrameAsJpeg()
        ' The GUID gives each run its own file in the temp folder, so a file left by an earlier
        ' run cannot pass the test.
        Dim Capture As String = Path.Combine(Path.GetTempPath(), "camset-frame-" & Guid.NewGuid().ToString("N") & ".jpg")

        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          ConnectToEncoder()
                          OpenVideo()

                          InDialog(Sub() Forms.Video.CaptureFrameButton.PerformClick(),
                                   Sub(Dialog)
                                       Dim Parts As List(Of Windows.Forms.Control) = AllControls(Dialog)
                                       ' The exact type check skips controls derived from
                                       ' ComboBox, and DropDown style marks the editable box,
                                       ' which takes the file name.
                                       Parts.OfType(Of ComboBox)().First(Function(Box) Box.GetType() Is GetType(ComboBox) AndAlso Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Capture
                                       ' The "&" is removed because a button's text may carry a
                                       ' mnemonic marker, such as "&Save".
                                       Parts.OfType(Of Button)().First(Function(Choice) Choice.Text.Replace("&", "") = "Save").PerformClick()
                                   End Sub)

                          Dim Saved As Byte() = File.ReadAllBytes(Capture)
                          ' A JPEG file begins with the bytes FF D8, so these two bytes show that
                          ' the frame was saved as JPEG.
                          Assert.Equal(New Byte() {&HFF, &HD8}, Saved.Take(2).ToArray())
                      Finally
                          ' The file, the video window and the link are all cleaned up even when
                          ' an assertion fails, so later tests find none of them.
                          File.Delete(Capture)
                          Forms.Video.Close()
                          LeaveEncoder()
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' The wheel on the video zooms and the next plain mouse event stops; a held left button up
    ''' and right of the centre tilts up and pans right, and letting go stops. The button is
    ''' pressed on the display (xdotool), as the video window reads the mouse buttons from there.
    ''' </summary>
    <Fact>
    Public Sub MouseOnTheVideoMovesTheCamera()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          ConnectToEncoder()
                          OpenVideo()
                          ' An even width and height put a pixel at the exact centre
                          Forms.Video.ClientSize = New Drawing.Size(372, 282)
                          Dim Picture As Windows.Forms.Control = Forms.Video.Controls.Find("IPVideo", True)(0)
                          ' For the 372 by 282 picture, Middle is (186, 141).
                          Dim Middle As New Drawing.Point(Picture.Width \ 2, Picture.Height \ 2)
                          ' The picture fills the window's client area, so Middle is the centre of
                          ' what is shown.
                          Assert.Equal(New Drawing.Size(372, 282), Picture.Size)

                          ClearCameraLog()
                          RaiseMouse(Picture, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, Middle.X, Middle.Y, 120))
                          ' The protocol keeps the last direction bits of every axis in its motion byte,
                          ' so only the bits that this move sets are known.
                          Assert.True(CameraLoggedLike("6G[26AE][0145]"))
                          ' A move with no button held is the plain event that stops the zoom.
                          RaiseMouse(Picture, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, Middle.X, Middle.Y, 0))
                          Assert.True(CameraLoggedLike("6G[048C][0145]"))

                          ' For the 372 by 282 picture, this is a quarter of the width to the
                          ' right and a quarter of the height up: (186 + 93, 141 - 70) = (279,
                          ' 71). It is then turned into screen coordinates for xdotool.
                          Dim Pointer As Drawing.Point = Picture.PointToScreen(New Drawing.Point(Middle.X + Picture.Width \ 4, Middle.Y - Picture.Height \ 4))
                          ClearCameraLog()
                          ' "--sync" waits until the pointer has arrived before the button goes
                          ' down, so the press lands at the point worked out above.
                          XDoTool("mousemove --sync " & Pointer.X & " " & Pointer.Y & " mousedown 1")
                          Assert.True(CameraLoggedLike("6G[048C]B"))
                          ' Letting go stops pan and tilt; the pan direction bit (right) stays in the frame.
                          ClearCameraLog()
                          XDoTool("mouseup 1")
                          Assert.True(CameraLoggedLike("6G[048C]1"))
                      Finally
                          Forms.Video.Close()
                          LeaveEncoder()
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' Chooses "IP" in the port list, scans, picks the encoder at 127.0.0.1 and connects.
    ''' </summary>
    Private Shared Sub ConnectToEncoder()
        InDialog(Sub() Forms.Camset.CommPortList.SelectedItem = "IP",
                 Sub(Dialog)
                     With Forms.IPDeviceList
                         .ScanNetworkRadio.Checked = True
                         .ListIPDevicesButton.PerformClick()
                         .IPDeviceGridView.Rows.Cast(Of DataGridViewRow)().First(Function(Row) CStr(Row.Cells(0).Value) = "127.0.0.1").Selected = True
                         .SelectIPDeviceButton.PerformClick()
                     End With
                 End Sub)
        ' Any failure to link stops the calling test here, before it reads link state.
        Assert.Equal(3, CInt(Forms.Camset.CommsConnection))
    End Sub

    ''' <summary>
    ''' Disconnects with the previous setup if the link is still open, and opens the serial port.
    ''' </summary>
    Private Shared Sub LeaveEncoder()
        ' The disconnect dialog is needed only while the link is open. After a test has already
        ' closed it, just the serial port is chosen again.
        If Forms.Camset.CommsConnection = 3 Then
            InDialog(Sub() Forms.Camset.DisconnectIPDeviceButton.PerformClick(),
                     Sub(Dialog) Forms.DisconnectIPDevice.ApplyButton.PerformClick())
        End If
        UseCamera("300/400/440", "FV")
    End Sub

    ''' <summary>
    ''' The encoder's serial set-up as a fresh scan lists it: "port function | baud, parity, data
    ''' bits, stop bits". Only while no IP link is open, as the scan makes its own clients.
    ''' </summary>
    Private Shared Function EncoderSetup() As String
        Assert.True(IP.FindIPDevices(False))
        With Forms.IPDeviceList.IPDeviceGridView.Rows.Cast(Of DataGridViewRow)().First(Function(Row) CStr(Row.Cells(0).Value) = "127.0.0.1")
            ' Cell 3 holds the port function, and cell 4 holds baud, parity, data bits and stop
            ' bits as one text, giving for example "Ultrak KD6 | 9600, Even, 8, 1".
            Return CStr(.Cells(3).Value) & " | " & CStr(.Cells(4).Value)
        End With
    End Function

    Private Shared Sub OpenVideo()
        Forms.Camset.ShowVideoButton.PerformClick()
        ' The window is shown before its video link is ready, so the wait also covers DeviceProxy
        ' being set.
        Assert.True(WaitFor(Function() Forms.Video.Visible And Forms.Video.DeviceProxy IsNot Nothing))
    End Sub

    Private Shared Function AllControls(ByVal Parent As Windows.Forms.Control) As List(Of Windows.Forms.Control)
        Dim Found As New List(Of Windows.Forms.Control)

        ' The search is depth-first and lists each control before its children. That reaches boxes
        ' and buttons nested inside panels of the save dialog, which a look at the top-level
        ' Controls alone would miss.
        For Each Part As Windows.Forms.Control In Parent.Controls
            Found.Add(Part)
            Found.AddRange(AllControls(Part))
        Next
        Return Found
    End Function

    Private Shared Sub RaiseMouse(ByVal Target As Windows.Forms.Control, ByVal Handler As String, ByVal Args As MouseEventArgs)
        ' OnMouseWheel and OnMouseMove are protected members of Control, so they are called
        ' through reflection. This raises the events on the picture as the mouse would, without
        ' using the display.
        GetType(Windows.Forms.Control).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {Args})
    End Sub

End Class
