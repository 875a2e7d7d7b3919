Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Opening a link (Cam-set Settings > port list): the serial port, the USB adapter and Close, and
''' the ways a link fails to open.
''' </summary>
Public Class ConnectionTests

    <Fact>
    Public Sub SerialPortOpensAndTheCameraAnswers()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV", "Close")
                      Forms.Camset.CommPortList.SelectedItem = SerialPortName

                      Assert.True(Forms.Camset.SerialPort.IsOpen)
                      Assert.Equal(SerialPortName, Forms.Camset.SerialPort.PortName)
                      Assert.Equal(1, CInt(Forms.Camset.CommsConnection))
                      Assert.Equal(SerialPortName, Universal_Camset.My.MySettings.Default.CommPort)
                      ClearCameraLog()
                      Assert.InRange(ReadTemperature(), 19.0, 40.0)
                      Assert.True(CameraLogged("<- 010A6~00"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub UsbAdapterIsListedAndCarriesTheCamerasAnswers()
        Dim Adapter As String = "USB 127.0.0.1:" & CameraPort

        Environment.SetEnvironmentVariable("CAMSET_USB_ADAPTERS", "127.0.0.1:" & CameraPort)
        Try
            OnProgram(Sub()
                          UseCamera("300/400/440", "FV")
                          ClickPortList()
                          Assert.Contains(Adapter, PortListItems())

                          Forms.Camset.CommPortList.SelectedItem = Adapter
                          Assert.Equal(2, CInt(Forms.Camset.CommsConnection))
                          Assert.False(Forms.Camset.SerialPort.IsOpen)
                          ClearCameraLog()
                          Assert.InRange(ReadTemperature(), 19.0, 40.0)
                          Assert.True(CameraLogged("<- 010A6~00"))
                      End Sub)
        Finally
            Environment.SetEnvironmentVariable("CAMSET_USB_ADAPTERS", Nothing)
            OnProgram(Sub() UseCamera("300/400/440", "FV"))
        End Try
    End Sub

    <Fact>
    Public Sub WithoutAdaptersTheListHoldsSerialPortsIPAndCloseAndAdvancedAccessStaysOff()
        Environment.SetEnvironmentVariable("CAMSET_USB_ADAPTERS", Nothing)
        OnProgram(Sub()
                      ClickPortList()
                      Dim Items As List(Of String) = PortListItems()

                      Assert.Equal(New String() {"IP", "Close"}, Items.Skip(Items.Count - 2).ToArray())
                      Assert.Contains(SerialPortName, Items)
                      Assert.Subset(New HashSet(Of String)(IO.Ports.SerialPort.GetPortNames()), New HashSet(Of String)(Items.Take(Items.Count - 2)))
                      Assert.False(Forms.Camset.AdvancedAccess)
                      Assert.False(Forms.Camset.Privacy3CalibrationToolStripMenuItem.Enabled)
                      Assert.False(Forms.Camset.BootSetupMenuExplorerToolStripMenuItem.Enabled)
                      Assert.False(Forms.TemperatureTimers.ClearStatsButton.Visible)
                  End Sub)
    End Sub

    <Fact>
    Public Sub CloseEndsTheLink()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.CommPortList.SelectedItem = "Close"

                      Assert.False(Forms.Camset.SerialPort.IsOpen)
                      Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                      ClearCameraLog()
                      Assert.Equal(0.0, ReadTemperature())
                      Assert.False(CameraLogged("~00"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' A listed port that cannot be opened (here a port whose device has gone) is reported, and
    ''' the list is left with no port chosen and no link open.
    ''' </summary>
    <Fact>
    Public Sub APortThatFailsToOpenIsReportedAndLeftUnchosen()
        Dim Gone As String = SerialPortName & "gone"

        CreateSymbolicLink(Gone, "/nonexistent/" & Path.GetFileName(Gone))
        Try
            OnProgram(Sub()
                          UseCamera("300/400/440", "FV")
                          ClickPortList()
                          Assert.Contains(Gone, PortListItems())

                          Dim Message As String = Nothing
                          InDialog(Sub() Forms.Camset.CommPortList.SelectedItem = Gone,
                                   Sub(Box)
                                       Message = MessageText(Box)
                                       PressButton(Box, "OK")
                                   End Sub)
                          Assert.Contains("Comm Port already in use", Message)
                          Assert.Null(Forms.Camset.CommPortList.SelectedItem)
                          Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                          Assert.False(Forms.Camset.SerialPort.IsOpen)
                      End Sub)
        Finally
            File.Delete(Gone)
            OnProgram(Sub()
                          ClickPortList()
                          UseCamera("300/400/440", "FV")
                      End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub AnAdapterThatFailsToOpenIsReportedAndLeftUnchosen()
        Dim Adapter As String = "127.0.0.1:" & ClosedPort()

        Environment.SetEnvironmentVariable("CAMSET_USB_ADAPTERS", Adapter)
        Try
            OnProgram(Sub()
                          UseCamera("300/400/440", "FV")
                          ClickPortList()

                          Dim Message As String = Nothing
                          InDialog(Sub() Forms.Camset.CommPortList.SelectedItem = "USB " & Adapter,
                                   Sub(Box)
                                       Message = MessageText(Box)
                                       PressButton(Box, "OK")
                                   End Sub)
                          Assert.Contains("Failed to open to USB device", Message)
                          Assert.Null(Forms.Camset.CommPortList.SelectedItem)
                          Assert.Equal(0, CInt(Forms.Camset.CommsConnection))
                      End Sub)
        Finally
            Environment.SetEnvironmentVariable("CAMSET_USB_ADAPTERS", Nothing)
            OnProgram(Sub()
                          ClickPortList()
                          UseCamera("300/400/440", "FV")
                      End Sub)
        End Try
    End Sub

    ' A TCP port on which nothing listens
    Private Shared Function ClosedPort() As Integer
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)

        Listener.Start()
        ClosedPort = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
    End Function

    Private Shared Sub CreateSymbolicLink(ByVal LinkName As String, ByVal Target As String)
        Using Link As Process = Process.Start(New ProcessStartInfo("ln", "-sfn """ & Target & """ """ & LinkName & """") With {.UseShellExecute = False})
            Link.WaitForExit()
        End Using
    End Sub

End Class

''' <summary>
''' Model, protocol and Cam-set baud rate (Cam-set Settings): the protocol object, the port set-up
''' and the controls each protocol enables.
''' </summary>
Public Class ModelAndProtocolTests

    <Fact>
    Public Sub ModelAndProtocolChooseTheClassThePortSetupAndTheControls()
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Assert.IsType(Of FV_MIC_500_Module.FV_MIC_500)(Forms.Camset.Protocol)
                      AssertPort(9600, IO.Ports.Parity.Odd, 8, IO.Ports.StopBits.One)
                      Assert.True(Forms.SettingsCamera.ApplyLensRecalButton.Enabled)
                      Assert.Equal("500", Universal_Camset.My.MySettings.Default.Model)
                      Assert.Equal("FV", Universal_Camset.My.MySettings.Default.Protocol)

                      UseCamera("500", "Pelco D")
                      Assert.IsType(Of Pelco_D_MIC_500_Module.Pelco_D_MIC_500)(Forms.Camset.Protocol)
                      AssertPort(9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One)
                      Assert.False(Forms.SettingsCamera.ApplyLensRecalButton.Enabled)

                      UseCamera("300/400/440", "FV")
                      Assert.IsType(Of FV_MIC_400_Module.FV_MIC_400)(Forms.Camset.Protocol)
                  End Sub)
    End Sub

    <Fact>
    Public Sub CamsetBaudSetsThePortAndIsSaved()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          Forms.Camset.CamsetBaudRateList.SelectedItem = "4800"

                          AssertPort(4800, IO.Ports.Parity.Odd, 8, IO.Ports.StopBits.One)
                          Universal_Camset.My.MySettings.Default.Reload()
                          Assert.Equal("4800", Universal_Camset.My.MySettings.Default.BaudRate)
                      Finally
                          Forms.Camset.CamsetBaudRateList.SelectedItem = "9600"
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' The 412 has no AD protocol: choosing the pair resets the controls and makes no new protocol.
    ''' </summary>
    <Fact>
    Public Sub AnUnsupportedPairResetsTheControls()
        OnProgram(Sub()
                      UseCamera("412", "FV")
                      Dim Before As Object = Forms.Camset.Protocol
                      Assert.True(Forms.Camset.ConfigureMicCommsButton.Enabled)

                      Forms.Camset.ProtocolList.SelectedItem = "AD"
                      Assert.Same(Before, Forms.Camset.Protocol)
                      Assert.False(Forms.Camset.ConfigureMicCommsButton.Enabled)
                      Assert.False(Forms.Camset.CurrentAddress.Enabled)
                      Assert.Equal(0, Forms.Camset.CamsetBaudRateList.Items.Count)
                      Assert.False(Forms.PTZControls.UpButton.Enabled)

                      UseCamera("300/400/440", "FV")
                  End Sub)
    End Sub

    Private Shared Sub AssertPort(ByVal Baud As Integer, ByVal Parity As IO.Ports.Parity, ByVal DataBits As Integer, ByVal StopBits As IO.Ports.StopBits)
        With Forms.Camset.SerialPort
            Assert.Equal(Baud, .BaudRate)
            Assert.Equal(Parity, .Parity)
            Assert.Equal(DataBits, .DataBits)
            Assert.Equal(StopBits, .StopBits)
        End With
    End Sub

End Class

''' <summary>
''' The MIC address and site boxes on the main window: saved as typed, and the address is the one
''' each frame goes to.
''' </summary>
Public Class AddressAndSiteTests

    <Fact>
    Public Sub TypedAddressIsSavedAndFramesGoToIt()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          Forms.Camset.CurrentAddress.Text = "7"
                          Universal_Camset.My.MySettings.Default.Reload()
                          Assert.Equal(7, Universal_Camset.My.MySettings.Default.MICAddress)

                          ' The frame carries address 07; the camera at address 1 does not answer it.
                          Assert.Equal(0.0, ReadTemperature())
                          Assert.StartsWith("Transmit :: 0A,30,37,", Forms.Camset.TransmitStatusLabel.Text)

                          Forms.Camset.CurrentAddress.Text = "1"
                          ClearCameraLog()
                          Assert.InRange(ReadTemperature(), 19.0, 40.0)
                          Assert.True(CameraLogged("<- 010A6~00"))
                      Finally
                          Forms.Camset.CurrentAddress.Text = "1"
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' A numeric site is saved as typed; text that is not a number is saved in neither box.
    ''' </summary>
    <Fact>
    Public Sub SiteIsSavedWhenNumericAndNeitherBoxSavesOtherText()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      With Universal_Camset.My.MySettings.Default
                          Try
                              Forms.Camset.SiteText.Text = "3"
                              .Reload()
                              Assert.Equal("3", .MICSite)

                              Forms.Camset.SiteText.Text = "3a"
                              Forms.Camset.CurrentAddress.Text = "a"
                              .Reload()
                              Assert.Equal("3", .MICSite)
                              Assert.Equal(1, .MICAddress)
                          Finally
                              Forms.Camset.SiteText.Text = "1"
                              Forms.Camset.CurrentAddress.Text = "1"
                          End Try
                      End With
                  End Sub)
    End Sub

End Class

''' <summary>
''' The Configure MIC Communications dialog (Camset.ConfigureMicCommsButton): new address, MIC
''' baud rate and protocol, site.
''' </summary>
Public Class MicSettingsTests

    <Fact>
    Public Sub NewAddressMovesTheCameraAndLaterFramesFollowIt()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          InMicSettings(Sub()
                                            Forms.MicSettings.NewAddress.Text = "2"
                                            Forms.MicSettings.ChangeAddressButton.PerformClick()
                                        End Sub)
                          Assert.Equal("2", Forms.Camset.CurrentAddress.Text)
                          ClearCameraLog()
                          Assert.InRange(ReadTemperature(), 19.0, 40.0)
                          Assert.True(CameraLogged("<- 020A6~00"))

                          InMicSettings(Sub()
                                            Forms.MicSettings.NewAddress.Text = "1"
                                            Forms.MicSettings.ChangeAddressButton.PerformClick()
                                        End Sub)
                          Assert.Equal("1", Forms.Camset.CurrentAddress.Text)
                          ClearCameraLog()
                          Assert.InRange(ReadTemperature(), 19.0, 40.0)
                          Assert.True(CameraLogged("<- 010A6~00"))
                      Finally
                          ' Puts the camera back at address 1 if the test stopped half way.
                          Forms.Camset.CurrentAddress.Text = "2"
                          Forms.Camset.Protocol.ChangeAddress(1)
                          Forms.Camset.CurrentAddress.Text = "1"
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' The 500's comms frame packs protocol and baud (FV at 4800 = 1 + 96 = 61 hex); after it the
    ''' main window follows the MIC's new baud rate.
    ''' </summary>
    <Fact>
    Public Sub MicBaudAndProtocolReachTheCameraAndTheMainWindowFollows()
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Try
                          ClearCameraLog()
                          InMicSettings(Sub()
                                            Forms.MicSettings.MicBaudRateList.SelectedItem = "4800"
                                            Forms.MicSettings.MicProtocolList.SelectedItem = "FV"
                                            Forms.MicSettings.SetCommsButton.PerformClick()
                                        End Sub)
                          Assert.True(CameraLogged("<- 010A6#61"))
                          Assert.Equal("4800", Forms.Camset.CamsetBaudRateList.SelectedItem)
                          Assert.Equal(4800, Forms.Camset.SerialPort.BaudRate)
                      Finally
                          Forms.Camset.CamsetBaudRateList.SelectedItem = "9600"
                          UseCamera("300/400/440", "FV")
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' The Kalatel 400 and 412 can only toggle their baud rate: the toggle goes out as its text,
    ''' not as a move.
    ''' </summary>
    <Fact>
    Public Sub KalatelBaudToggleReachesTheCamera()
        OnProgram(Sub()
                      For Each Model As String In New String() {"300/400/440", "412"}
                          UseCamera(Model, "Kalatel")
                          ClearCameraLog()
                          InMicSettings(Sub()
                                            Forms.MicSettings.MicBaudRateList.SelectedItem = "Toggle 9600/4800"
                                            Forms.MicSettings.SetCommsButton.PerformClick()
                                        End Sub)
                          Assert.True(CameraLogged("<- raw: 713830"), Model)
                          ' A Kalatel frame after the text, so the camera stand-in keeps no setup menu
                          ' line from it for later tests.
                          Forms.Camset.Protocol.StopMic()
                      Next
                      UseCamera("300/400/440", "FV")
                  End Sub)
    End Sub

    <Fact>
    Public Sub NewSiteGoesToTheMainWindowAndIsSaved()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          InMicSettings(Sub()
                                            Forms.MicSettings.SiteText.Text = "5"
                                            Forms.MicSettings.ChangeSiteButton.PerformClick()
                                        End Sub)
                          Assert.Equal("5", Forms.Camset.SiteText.Text)
                          Universal_Camset.My.MySettings.Default.Reload()
                          Assert.Equal("5", Universal_Camset.My.MySettings.Default.MICSite)
                      Finally
                          Forms.Camset.SiteText.Text = "1"
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' An address that is not a number, and comms with no baud rate chosen, are refused with a
    ''' message and nothing is sent.
    ''' </summary>
    <Fact>
    Public Sub InvalidEntriesAreRefusedAndNothingIsSent()
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Dim Messages As New List(Of String)
                      ClearCameraLog()
                      InMicSettings(Sub()
                                        Forms.MicSettings.NewAddress.Text = "two"
                                        InDialog(Sub() Forms.MicSettings.ChangeAddressButton.PerformClick(),
                                                 Sub(Box)
                                                     Messages.Add(MessageText(Box))
                                                     PressButton(Box, "OK")
                                                 End Sub)
                                        Forms.MicSettings.MicBaudRateList.SelectedIndex = -1
                                        InDialog(Sub() Forms.MicSettings.SetCommsButton.PerformClick(),
                                                 Sub(Box)
                                                     Messages.Add(MessageText(Box))
                                                     PressButton(Box, "OK")
                                                 End Sub)
                                    End Sub)
                      Assert.Contains("Address not valid", Messages(0))
                      Assert.Contains("Select a baud rate", Messages(1))
                      Assert.False(CameraLogged("<- "))
                      Assert.Equal("1", Forms.Camset.CurrentAddress.Text)
                      UseCamera("300/400/440", "FV")
                  End Sub)
    End Sub

    ''' <summary>
    ''' Opens the dialog with the main window's button, runs Steps in it and closes it.
    ''' </summary>
    Private Shared Sub InMicSettings(ByVal Steps As Action)
        InDialog(Sub() Forms.Camset.ConfigureMicCommsButton.PerformClick(),
                 Sub(Dialog)
                     Steps()
                     Forms.MicSettings.CloseButton.PerformClick()
                 End Sub)
        Assert.True(Forms.Camset.Enabled)
    End Sub

End Class

''' <summary>
''' Steps shared by these test files.
''' </summary>
Friend Module ProgramSteps

    ''' <summary>
    ''' Reads the temperature on the MIC statistics page and returns what the page shows (0 when
    ''' the camera did not answer).
    ''' </summary>
    Public Function ReadTemperature() As Double
        Forms.Camset.SwitchActiveForm(Pages.Temperature)
        Forms.TemperatureTimers.CurrentTempLabel.Text = "0"
        Forms.TemperatureTimers.GetTemperatureButton.PerformClick()
        Return Val(Forms.TemperatureTimers.CurrentTempLabel.Text)
    End Function

    ''' <summary>
    ''' Clicks the port list as a user does to open it, which makes the program list the ports again.
    ''' </summary>
    Public Sub ClickPortList()
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Forms.Camset.CommPortList, New Object() {EventArgs.Empty})
    End Sub

    Public Function PortListItems() As List(Of String)
        Return Forms.Camset.CommPortList.Items.Cast(Of String)().ToList()
    End Function

    ''' <summary>
    ''' Runs Opens, a step that shows a modal dialog or message box, and runs Steps inside the
    ''' dialog once it is up; a failure in Steps, or a dialog that never came, fails the test.
    ''' </summary>
    Public Sub InDialog(ByVal Opens As Action, ByVal Steps As Action(Of Form))
        Assert.True(AnsweredModal(Opens, Steps), "The dialog did not show.")
    End Sub

    ''' <summary>
    ''' Runs Steps and, in the first modal form they show, Answer; says whether one came (a dialog
    ''' already open before Steps is not taken for it). A failure in Answer closes the dialog and
    ''' fails the test. A timer looks for the form: the program's waits pump messages before some
    ''' of its dialogs show, and a check that posts itself again (as InNextDialog does) would keep
    ''' such a pump busy under Mono. Nothing is left looking for a form once Steps are done.
    ''' </summary>
    Public Function AnsweredModal(ByVal Steps As Action, ByVal Answer As Action(Of Form)) As Boolean
        Dim Before As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(Open) Open.Modal And Open.Visible).ToList()
        Dim Shown As Boolean
        Dim Failure As Exception = Nothing

        Using Poll As New Windows.Forms.Timer With {.Interval = 10}
            AddHandler Poll.Tick, Sub()
                                      Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(Open) Open.Modal And Open.Visible And Not Before.Contains(Open))
                                      If Dialog Is Nothing Then Exit Sub
                                      Poll.Stop()
                                      Shown = True
                                      Try
                                          Answer(Dialog)
                                      Catch ex As Exception
                                          Failure = ex
                                          Dialog.Close()
                                      End Try
                                  End Sub
            Poll.Start()
            Steps()
        End Using
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()

        Return Shown
    End Function

    ''' <summary>
    ''' The caption and message of a message box. Mono's box draws its message itself, from a field
    ''' of its own.
    ''' </summary>
    Public Function MessageText(ByVal Box As Form) As String
        Return Box.Text & ": " & CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
    End Function

    Public Sub PressButton(ByVal Dialog As Form, ByVal ButtonText As String)
        Dialog.Controls.OfType(Of Button)().First(Function(Choice) Choice.Text = ButtonText).PerformClick()
    End Sub

    ''' <summary>
    ''' Lets the program run until Condition holds or Seconds have passed, and says whether it held.
    ''' </summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Double = 5) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)

        Do Until Condition()
            If Now > Until Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs xdotool (the X input tool) on the test display, or on Display, and returns what it
    ''' printed.
    ''' </summary>
    Public Function XDoTool(ByVal Arguments As String, Optional ByVal Display As String = Nothing) As String
        Dim Start As New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}

        If Display IsNot Nothing Then Start.EnvironmentVariables("DISPLAY") = Display
        Using Tool As Process = Process.Start(Start)
            Dim Reading As Threading.Tasks.Task(Of String) = Tool.StandardOutput.ReadToEndAsync()
            If Not Tool.WaitForExit(60000) Then
                Tool.Kill()
                Assert.True(False, "xdotool did not finish: " & Arguments)
            End If
            Assert.Equal(0, Tool.ExitCode)
            Return Reading.Result
        End Using
    End Function

End Module
