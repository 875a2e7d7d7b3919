Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' The Preferences page (File > Preferences): wiring mode, RTS, passwords and video on top, each
''' saved to the program's settings as it changes.
''' </summary>
Public Class PreferencesTests

    <Fact>
    Public Sub WiringModeIsSavedAndFramesCarryIt()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.PreferencesToolStripMenuItem.PerformClick()
                      Assert.Equal(CInt(Pages.Preferences), Forms.Camset.CurrentForm)
                      Try
                          Forms.CamsetSettings.HalfDuplex.PerformClick()
                          Assert.Equal(1, SavedSettings().CommsMode)

                          ' The FV frame's direction digit is 4 for half duplex.
                          ClearCameraLog()
                          Assert.InRange(ReadTemperature(), 19.0, 40.0)
                          Assert.True(CameraLogged("<- 010A4~00"))
                      Finally
                          Forms.CamsetSettings.FourWire.Checked = True
                      End Try
                      Assert.Equal(0, SavedSettings().CommsMode)
                  End Sub)
    End Sub

    <Fact>
    Public Sub RtsIsSetOnThePortAndSaved()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.PreferencesToolStripMenuItem.PerformClick()
                      Try
                          Forms.CamsetSettings.RTSCheck.Checked = True
                          Assert.True(Forms.Camset.SerialPort.RtsEnable)
                          Assert.True(SavedSettings().RTSEnabled)
                      Finally
                          Forms.CamsetSettings.RTSCheck.Checked = False
                      End Try
                      Assert.False(Forms.Camset.SerialPort.RtsEnable)
                      Assert.False(SavedSettings().RTSEnabled)
                  End Sub)
    End Sub

    ''' <summary>
    ''' A password (a dummy text that unlocks nothing) is saved only while Save Passwords is
    ''' ticked, and unticking removes it from the settings.
    ''' </summary>
    <Fact>
    Public Sub PasswordsAreSavedOnlyWhileSaveIsTicked()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.PreferencesToolStripMenuItem.PerformClick()
                      With Forms.CamsetSettings
                          Try
                              .AdvancedControlsPasswordText.Text = "x"
                              Assert.Equal("", SavedSettings().AdvancedAccessPassword)

                              ClickBox(.SavePasswordCheckBox)
                              Assert.True(.SavePasswordCheckBox.Checked)
                              Assert.True(SavedSettings().SavePassword)
                              Assert.Equal("x", SavedSettings().AdvancedAccessPassword)
                              Assert.False(Forms.Camset.Privacy3CalibrationToolStripMenuItem.Enabled)

                              ClickBox(.SavePasswordCheckBox)
                              Assert.False(SavedSettings().SavePassword)
                              Assert.Equal("", SavedSettings().AdvancedAccessPassword)
                          Finally
                              If .SavePasswordCheckBox.Checked Then ClickBox(.SavePasswordCheckBox)
                              .AdvancedControlsPasswordText.Text = ""
                          End Try
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub VideoOnTopIsSaved()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.PreferencesToolStripMenuItem.PerformClick()
                      Try
                          Forms.CamsetSettings.VideoAlwaysOnTopCheckBox.Checked = True
                          Assert.True(SavedSettings().VideoOnTop)
                      Finally
                          Forms.CamsetSettings.VideoAlwaysOnTopCheckBox.Checked = False
                      End Try
                      Assert.False(SavedSettings().VideoOnTop)
                  End Sub)
    End Sub

    ''' <summary>
    ''' The settings as stored, read back from the settings file.
    ''' </summary>
    Private Shared Function SavedSettings() As Universal_Camset.My.MySettings
        Universal_Camset.My.MySettings.Default.Reload()
        Return Universal_Camset.My.MySettings.Default
    End Function

    ''' <summary>
    ''' Clicks a tick box as the user does (the Click event, which ticks or unticks it).
    ''' </summary>
    Private Shared Sub ClickBox(ByVal Box As CheckBox)
        GetType(Windows.Forms.Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, New Object() {EventArgs.Empty})
    End Sub

End Class

''' <summary>
''' File > Reset MIC, File > Reset Universal Cam-Set and File > Exit.
''' </summary>
Public Class ResetAndExitTests

    <Fact>
    Public Sub ResetMicRebootsTheCameraAndShowsItsBootText()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.BootMessage.Text = ""
                      ClearCameraLog()
                      InDialog(Sub() Forms.Camset.ResetMICToolStripMenuItem.PerformClick(), Sub(Box) PressButton(Box, "OK"))

                      Assert.True(CameraLogged("<- 010A6WFF"))
                      Assert.True(WaitFor(Function() Forms.Camset.BootMessage.Text.Contains("Software:")))
                      Assert.Contains("ID is:1", Forms.Camset.BootMessage.Text)
                      Assert.Contains("Serial no: 1234567890123456789", Forms.Camset.BootMessage.Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ResetCamsetResetsTheControlsAndTheAddress()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.CurrentAddress.Text = "7"
                      Forms.SettingsControl.HomeMinutesText.Text = "9"
                      Forms.PresetsTours.TourMethod1DwellText.Text = "30"
                      Forms.AuxQuickStart.WiperCheck.Checked = True

                      InDialog(Sub() Forms.Camset.ResetUniversalCamSetToolStripMenuItem.PerformClick(), Sub(Box) PressButton(Box, "OK"))

                      Assert.Equal("1", Forms.Camset.CurrentAddress.Text)
                      Universal_Camset.My.MySettings.Default.Reload()
                      Assert.Equal(1, Universal_Camset.My.MySettings.Default.MICAddress)
                      Assert.Equal("5", Forms.SettingsControl.HomeMinutesText.Text)
                      Assert.Equal("10", Forms.PresetsTours.TourMethod1DwellText.Text)
                      Assert.False(Forms.AuxQuickStart.WiperCheck.Checked)
                      ' The protocol set the controls up again.
                      Assert.True(Forms.Camset.ConfigureMicCommsButton.Enabled)
                      Assert.Equal("9600", Forms.Camset.CamsetBaudRateList.SelectedItem)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Cancel on either reset's question leaves the camera and the window as they were.
    ''' </summary>
    <Fact>
    Public Sub CancelledResetsChangeNothing()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Try
                          Forms.Camset.CurrentAddress.Text = "7"
                          ClearCameraLog()
                          InDialog(Sub() Forms.Camset.ResetMICToolStripMenuItem.PerformClick(), Sub(Box) PressButton(Box, "Cancel"))
                          InDialog(Sub() Forms.Camset.ResetUniversalCamSetToolStripMenuItem.PerformClick(), Sub(Box) PressButton(Box, "Cancel"))

                          Assert.Equal("7", Forms.Camset.CurrentAddress.Text)
                          Assert.True(Forms.Camset.ConfigureMicCommsButton.Enabled)
                          Assert.False(CameraLogged("<- "))
                      Finally
                          Forms.Camset.CurrentAddress.Text = "1"
                      End Try
                  End Sub)
    End Sub

    ''' <summary>
    ''' Exit ends the whole process, so it is tried on copies of the program, started from its
    ''' output folder with a home of their own, on a display of their own (on the test display a
    ''' click could reach this process's window, whose Exit would end the test run), and used as a
    ''' user does: clicks, and the keys in the menus. The first copy is closed with File > Exit.
    ''' Settings are then put in its settings file; the second copy must start with them: after
    ''' a click on Video Window Always On Top (Preferences), which saves the wiring, RTS and the
    ''' four lists as the window shows them, they are all still there, and so after Exit.
    ''' </summary>
    <Fact>
    Public Sub ExitEndsTheProgramAndTheNextStartRestoresItsSettings()
        Dim Home As String = Path.Combine(Path.GetTempPath(), "camset-exit-" & Guid.NewGuid().ToString("N"))
        Dim Display As String = Nothing
        Dim Settings As String
        Dim Saved As String
        Dim Setting As KeyValuePair(Of String, String)
        Dim Restored As New Dictionary(Of String, String) From {{"Model", "500"}, {"Protocol", "FV"}, {"BaudRate", "9600"}, {"CommPort", "Close"},
                                                                  {"CommsMode", "1"}, {"RTSEnabled", "True"}, {"VideoOnTop", "False"}, {"MICAddress", "7"}}

        Directory.CreateDirectory(Home)
        Using Screen As Process = StartDisplay(Display)
            Try
                ' File, then its last item, Exit
                RunCopy(Home, Display, "click 1 sleep 0.5 key Up Return")
                Settings = Directory.GetFiles(Home, "user.config", SearchOption.AllDirectories).Single()

                Saved = File.ReadAllText(Settings)
                For Each Setting In Restored
                    Saved = SettingPattern(Setting.Key).Replace(Saved, "${1}" & Setting.Value & "${3}")
                Next
                File.WriteAllText(Settings, Saved)

                ' File > Preferences, the video box, then File > Exit
                RunCopy(Home, Display, "click 1 sleep 0.5 key Down Return sleep 1 mousemove --window %1 380 234 click 1 sleep 0.5 mousemove --window %1 18 12 click 1 sleep 0.5 key Up Return")

                Restored("VideoOnTop") = "True"
                Saved = File.ReadAllText(Settings)
                For Each Setting In Restored
                    Assert.Equal(Setting.Key & "=" & Setting.Value, Setting.Key & "=" & SettingPattern(Setting.Key).Match(Saved).Groups(2).Value)
                Next
            Finally
                StopDisplay(Screen)
                Directory.Delete(Home, True)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Starts a copy of the program with its settings in Home, on Display, waits for its window,
    ''' points at its File menu and runs the xdotool Steps there (%1 is the window), and waits for
    ''' the copy to end, which it must do by itself with exit code 0.
    ''' </summary>
    Private Shared Sub RunCopy(ByVal Home As String, ByVal Display As String, ByVal Steps As String)
        Dim Start As New ProcessStartInfo("mono", "UniversalCamset.exe") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
                                                                               .WorkingDirectory = Path.Combine(RepoRoot, "src", "bin", "Debug", "net48")}

        Start.EnvironmentVariables("HOME") = Home
        Start.EnvironmentVariables("DISPLAY") = Display
        Start.EnvironmentVariables.Remove("CAMSET_USB_ADAPTERS")
        Using Copy As Process = Process.Start(Start)
            Try
                Copy.BeginOutputReadLine()
                Copy.BeginErrorReadLine()
                Dim Window As String = ProgramWindow(Display)
                XDoTool("mousemove --window " & Window & " 18 12 " & Steps.Replace("%1", Window), Display)

                Assert.True(Copy.WaitForExit(15000), "The program did not end.")
                Assert.Equal(0, Copy.ExitCode)
            Finally
                If Not Copy.HasExited Then Copy.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Gives the id of the program's window on Display once it shows. The program's own windows come
    ''' and go while it starts, and xdotool search ends with BadWindow when one that it looks at goes
    ''' away meanwhile, so a search that fails is tried again.
    ''' </summary>
    Private Shared Function ProgramWindow(ByVal Display As String) As String
        Dim Start As New ProcessStartInfo("xdotool", "search --onlyvisible --name ""Software :: Cam-set""") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim Until As Date = Now.AddSeconds(60)
        Dim Found As String

        Start.EnvironmentVariables("DISPLAY") = Display
        Do
            Using Search As Process = Process.Start(Start)
                Search.BeginErrorReadLine()
                Found = Search.StandardOutput.ReadToEnd()
                Search.WaitForExit()
                If Search.ExitCode = 0 Then Return Split(Found, vbLf)(0)
            End Using
            Threading.Thread.Sleep(250)
        Loop Until Now > Until
        Throw New TimeoutException("The program's window did not show.")
    End Function

    ''' <summary>
    ''' One setting in a settings file: group 2 is its value, groups 1 and 3 what comes before and
    ''' after it.
    ''' </summary>
    Private Shared Function SettingPattern(ByVal Name As String) As Text.RegularExpressions.Regex
        Return New Text.RegularExpressions.Regex("(<setting name=""" & Name & """ serializeAs=""String"">\s*<value>)([^<]*)(</value>)")
    End Function

    ''' <summary>
    ''' Starts a virtual X display (Xvfb) on a free number and gives its name (e.g. ":300") once
    ''' it takes clients.
    ''' </summary>
    Private Shared Function StartDisplay(ByRef Display As String) As Process
        Dim Screen As Process
        Dim Number As Integer
        Dim Until As Date

        For Number = 300 To 399
            If Not File.Exists("/tmp/.X" & Number & "-lock") Then
                Screen = Process.Start(New ProcessStartInfo("Xvfb", ":" & Number & " -screen 0 1024x768x24 -nolisten tcp") With {.UseShellExecute = False, .RedirectStandardError = True})
                Screen.BeginErrorReadLine()
                Display = ":" & Number
                Until = Now.AddSeconds(10)
                Do Until Screen.HasExited Or Now > Until
                    If DisplayAnswers(Display) Then Return Screen
                    Threading.Thread.Sleep(50)
                Loop
                StopDisplay(Screen)
            End If
        Next
        Throw New InvalidOperationException("No free display for Xvfb.")
    End Function

    Private Shared Function DisplayAnswers(ByVal Display As String) As Boolean
        Dim Start As New ProcessStartInfo("xdotool", "getdisplaygeometry") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}

        Start.EnvironmentVariables("DISPLAY") = Display
        Using Probe As Process = Process.Start(Start)
            Probe.WaitForExit()
            Return Probe.ExitCode = 0
        End Using
    End Function

    ''' <summary>
    ''' Ends Xvfb with TERM, so that it removes its lock file and socket.
    ''' </summary>
    Private Shared Sub StopDisplay(ByVal Screen As Process)
        If Not Screen.HasExited Then
            Using Term As Process = Process.Start(New ProcessStartInfo("kill", "-TERM " & Screen.Id) With {.UseShellExecute = False})
                Term.WaitForExit()
            End Using
            Screen.WaitForExit(5000)
        End If
    End Sub

End Class
