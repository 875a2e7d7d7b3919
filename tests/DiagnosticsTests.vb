Imports System.IO
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Steps that the diagnostics, monitor and statistics tests share; their classes inherit them,
''' so these names never meet other test files' helpers. All run on the program's thread (inside
''' OnProgram).
''' </summary>
Public MustInherit Class PageTestSteps

    ''' <summary>
    ''' Lets the program run until Condition holds or Seconds pass, and says whether it held.
    ''' </summary>
    Protected Shared Function WaitUntil(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Double = 2) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Runs Steps inside the next modal dialog or message box with this title. Unlike
    ''' InNextDialog it waits for that title, so answers for a chain of dialogs can be queued
    ''' together; and it looks on a timer, whose ticks every message loop keeps (under Mono, calls
    ''' queued with BeginInvoke are lost when a message box closes).
    ''' </summary>
    Protected Shared Sub InDialog(ByVal Title As String, ByVal Steps As Action(Of Form))
        Dim Until As Date = Now.AddSeconds(20)
        Dim Looker As New Timer With {.Interval = 10}
        AddHandler Looker.Tick, Sub()
                                    Dim Dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(Open) Open.Modal And Open.Visible And Open.Text = Title)
                                    If Dialog IsNot Nothing Or Now > Until Then Looker.Dispose()
                                    If Dialog IsNot Nothing Then Steps(Dialog)
                                End Sub
        Looker.Start()
    End Sub

    ''' <summary>
    ''' Types FileName into a file dialog's name box and presses its Save button.
    ''' </summary>
    Protected Shared Sub SaveFileAs(ByVal Dialog As Form, ByVal FileName As String)
        Dialog.Controls.OfType(Of ComboBox)().First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
        Dialog.Controls.OfType(Of Button)().First(Function(Choice) Choice.Text = "Save").PerformClick()
    End Sub

    ''' <summary>
    ''' The text of a message box (Mono's message box form keeps it in msgbox_text).
    ''' </summary>
    Protected Shared Function MessageText(ByVal Box As Form) As String
        Return CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
    End Function

    ''' <summary>
    ''' Presses OK in the next message box with this title and keeps its text in Shown.
    ''' </summary>
    Protected Shared Sub AnswerOK(ByVal Title As String, ByVal Shown As List(Of String))
        InDialog(Title, Sub(Box)
                            Shown.Add(MessageText(Box))
                            Box.Controls.OfType(Of Button)().First(Function(Choice) Choice.Text = "OK").PerformClick()
                        End Sub)
    End Sub

    ''' <summary>
    ''' Types Text into a form as the keyboard does: one KeyPress per character, which the form
    ''' sees first (KeyPreview).
    ''' </summary>
    Protected Shared Sub TypeKeys(ByVal Target As Form, ByVal Text As String)
        Dim OnKeyPress As Reflection.MethodInfo = GetType(System.Windows.Forms.Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each Key As Char In Text
            OnKeyPress.Invoke(Target, New Object() {New KeyPressEventArgs(Key)})
        Next
    End Sub

    ''' <summary>
    ''' A file name in the temporary folder that does not exist yet (so no overwrite question).
    ''' </summary>
    Protected Shared Function NewFileName(ByVal Extension As String) As String
        Return Path.Combine(Path.GetTempPath(), "camset-test-" & Guid.NewGuid().ToString("N") & Extension)
    End Function

    ''' <summary>
    ''' Moves the mouse to Spot (a point of the control) and runs the xdotool Steps there on the
    ''' display while the program handles what comes, as a user's hand goes on moving while the
    ''' program waits for the camera.
    ''' </summary>
    Protected Shared Sub MouseOn(ByVal Target As System.Windows.Forms.Control, ByVal Spot As Drawing.Point, ByVal Steps As String)
        Dim OnScreen As Drawing.Point = Target.PointToScreen(Spot)

        Using Tool As Process = Process.Start(New ProcessStartInfo("xdotool", "mousemove --sync " & OnScreen.X & " " & OnScreen.Y & " " & Steps) With {.UseShellExecute = False})
            Assert.True(WaitUntil(Function() Tool.HasExited, 10))
        End Using
        WaitUntil(Function() False, 0.5)
    End Sub

    ''' <summary>
    ''' The FV camera at the stand-in's address, on the serial port.
    ''' </summary>
    Protected Shared Sub UseFvCamera(ByVal Model As String)
        UseCamera(Model, "FV")
        Forms.Camset.CurrentAddress.Text = CStr(CameraAddress)
    End Sub

End Class

''' <summary>
''' MIC utilities and hardware testing (Diagnostics and Advanced Setups menus): boot message,
''' self diagnosis and the boot setup menu explorer.
''' </summary>
Public Class DiagnosticsTests
    Inherits PageTestSteps

    <Fact>
    Public Sub ShowBootMessageShowsTheCameraBootTextAndTakesItsAddress()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      ' "001" goes out as address 1; the boot text's ID line puts "1" back.
                      Forms.Camset.CurrentAddress.Text = "001"
                      Forms.Camset.BootMessage.Text = "old text"
                      ClearCameraLog()
                      Forms.Camset.ShowBootMessageToolStripMenuItem.PerformClick()
                      Assert.True(CameraLogged("<- 010A6M63"))
                      Assert.True(CameraLogged("-> text: ID is:1"))
                      Assert.True(WaitUntil(Function() Forms.Camset.BootMessage.Text.Contains("Software: STANDIN1.0")))
                      Assert.StartsWith("ID is:1" & vbCrLf & "Serial no: 1234567890123456789" & vbCrLf, Forms.Camset.BootMessage.Text)
                      Assert.Equal("1", Forms.Camset.CurrentAddress.Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SelfDiagnosisIsOffForModel400()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Assert.False(Forms.Camset.RunSelfDiagnosisToolStripMenuItem.Enabled)
                      Assert.True(Forms.Camset.ShowBootMessageToolStripMenuItem.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SelfDiagnosisOnModel500ShowsTheCameraSelfTest()
        OnProgram(Sub()
                      UseFvCamera("500")
                      Forms.Camset.BootMessage.Text = ""
                      ClearCameraLog()
                      Forms.Camset.RunSelfDiagnosisToolStripMenuItem.PerformClick()
                      ' Preset 86 called
                      Assert.True(CameraLogged("<- 010A6L56"))
                      Assert.True(WaitUntil(Function() Forms.Camset.BootMessage.Text.Contains("Temperature")))
                      Assert.Contains("Self test" & vbCrLf & "Supply 24.0 V" & vbCrLf, Forms.Camset.BootMessage.Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub BootSetupMenuExplorerTalksToTheCameraMenuAt9600Odd()
        Dim Seen As String = ""

        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      ' Another port setting first, so the explorer's own setting shows.
                      Forms.Camset.SetupCommPort(19200, IO.Ports.Parity.None, 8, 1)
                      ' The menu item is an advanced one: the test begins behind the access check.
                      Forms.Camset.BootSetupMenuExplorerToolStripMenuItem.Enabled = True
                      InNextDialog(Sub(Dialog)
                                       Try
                                           Seen = Dialog.Name & " " & Forms.Camset.IncomingDataFor & " " & Forms.Camset.SerialPort.BaudRate & " " & _
                                               Forms.Camset.SerialPort.Parity.ToString() & " " & Forms.Camset.SerialPort.DataBits & " " & Forms.Camset.SerialPort.StopBits.ToString()
                                           Forms.Setup_Menu_Explorer.SetupMenuRichText.Text = ""
                                           ' Choice 2 of the camera's setup menu shows its settings.
                                           TypeKeys(Dialog, "2" & vbCr)
                                           WaitUntil(Function() Forms.Setup_Menu_Explorer.SetupMenuRichText.Text.Contains("Status"))
                                           Seen = Seen & "|" & Forms.Setup_Menu_Explorer.SetupMenuRichText.Text
                                       Finally
                                           Forms.Setup_Menu_Explorer.ExitSetupMenuButton.PerformClick()
                                       End Try
                                   End Sub)
                      Try
                          Forms.Camset.BootSetupMenuExplorerToolStripMenuItem.PerformClick()
                      Finally
                          Forms.Camset.BootSetupMenuExplorerToolStripMenuItem.Enabled = False
                      End Try
                      Assert.Equal(0, Forms.Camset.IncomingDataFor)
                      Assert.Equal(9600, Forms.Camset.SerialPort.BaudRate)
                  End Sub)

        Assert.StartsWith("Setup_Menu_Explorer 3 9600 Odd 8 One|", Seen)
        Assert.Contains("2" & vbCr & "Address 1" & vbLf & "Serial no 1234567890123456789" & vbLf, Seen)
    End Sub

End Class

''' <summary>
''' Communications testing page (Diagnostics > Communications Testing): MIC, camera and alarm
''' comms tests, cancel, and the scan for MICs.
''' </summary>
Public Class CommsTestingTests
    Inherits PageTestSteps

    Private Shared Function RunTest(ByVal Test As RadioButton, ByVal Repetitions As Integer) As String
        Forms.Camset.SwitchActiveForm(Pages.CommsTest)
        Test.Checked = True
        Forms.CommsTesting.CommsTestRepsText.Text = CStr(Repetitions)
        Forms.CommsTesting.CommsTestResultsText.Text = ""
        Forms.CommsTesting.CommsTestButton.PerformClick()
        Return Forms.CommsTesting.CommsTestResultsText.Text
    End Function

    <Fact>
    Public Sub MicCommsTestPassesEveryRepetition()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      ClearCameraLog()
                      Assert.Equal("Test :: 3" & vbCrLf & "Passes :: 3" & vbCrLf & "Fails :: 0" & vbCrLf & "Time Outs :: 0", RunTest(Forms.CommsTesting.MicCommsTestRadio, 3))
                      Assert.True(CameraLogged("-> YSTANDIN1.0"))
                      Assert.True(Forms.CommsTesting.CommsTestButton.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub CameraCommsTestPassesEveryRepetition()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      ClearCameraLog()
                      Assert.Equal("Test :: 3" & vbCrLf & "Passes :: 3" & vbCrLf & "Fails :: 0" & vbCrLf & "Time Outs :: 0", RunTest(Forms.CommsTesting.CamCommsTestRadio, 3))
                      Assert.True(CameraLogged("<- 01126G3030000000"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub AlarmCommsTestPassesAndShowsTheAlarmInputs()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.CommsTesting.CommsTestResults2Text.Text = ""
                      ClearCameraLog()
                      Assert.Equal("Test :: 2" & vbCrLf & "Passes :: 2" & vbCrLf & "Fails :: 0" & vbCrLf & "Time Outs :: 0", RunTest(Forms.CommsTesting.AlarmCommsTestRadio, 2))
                      Assert.True(CameraLogged("<- 01086H"))
                      ' The camera's inputs 1 and 3 are on (Harness.CameraAlarms).
                      Assert.Equal({"Alarm 1 : On", "Alarm 2 : Off", "Alarm 3 : On", "Alarm 4 : Off", "Alarm 5 : Off", "Alarm 6 : Off", "Alarm 7 : Off", "Alarm 8 : Off", ""}, Forms.CommsTesting.CommsTestResults2Text.Lines)
                  End Sub)
    End Sub

    <Fact>
    Public Sub CommsTestWithNoCameraAtTheAddressCountsTimeOuts()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.CurrentAddress.Text = "2"
                      Try
                          Assert.Equal("Test :: 2" & vbCrLf & "Passes :: 0" & vbCrLf & "Fails :: 0" & vbCrLf & "Time Outs :: 2", RunTest(Forms.CommsTesting.MicCommsTestRadio, 2))
                      Finally
                          Forms.Camset.CurrentAddress.Text = CStr(CameraAddress)
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsARunningCommsTest()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Dim EnabledWhileRunning As Boolean = True
                      Dim Canceller As New Timer With {.Interval = 300}
                      AddHandler Canceller.Tick, Sub()
                                                     Canceller.Stop()
                                                     EnabledWhileRunning = Forms.CommsTesting.CommsTestButton.Enabled
                                                     Forms.CommsTesting.CancelCommsTestButton.PerformClick()
                                                 End Sub
                      Canceller.Start()
                      Dim Results As String = RunTest(Forms.CommsTesting.MicCommsTestRadio, 1000)
                      Dim Done As Integer = CInt(Split(Split(Results, vbCrLf)(0), " :: ")(1))
                      Assert.InRange(Done, 1, 100)
                      Assert.Contains("Passes :: " & Done & vbCrLf, Results)
                      ' No second test can start inside the first; the button comes back after.
                      Assert.False(EnabledWhileRunning)
                      Assert.True(Forms.CommsTesting.CommsTestButton.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub DetectMicsFindsTheCameraAtAddressOneOnly()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.CommsTest)
                      Forms.CommsTesting.CommsTestResults2Text.Text = "Addr 9 :: from before"
                      Try
                          Forms.CommsTesting.DetectAllMicsButton.PerformClick()
                          Assert.Equal("Addr 1 :: STANDIN1.0" & vbCrLf, Forms.CommsTesting.CommsTestResults2Text.Text)
                          Assert.Equal("254", Forms.Camset.CurrentAddress.Text)
                          Assert.True(Forms.CommsTesting.DetectAllMicsButton.Enabled)
                      Finally
                          Forms.Camset.CurrentAddress.Text = CStr(CameraAddress)
                      End Try
                  End Sub)
    End Sub

End Class

''' <summary>
''' Send custom command page (Miscellaneous > Send Custom Command).
''' </summary>
Public Class CustomCommandTests
    Inherits PageTestSteps

    <Fact>
    Public Sub TypedCommandGoesOutAsAnFvFrame()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.CustomCommand)
                      ' "~00", the current temperature, typed in lower case
                      Forms.DirectCommand.DirectCommandtext.Text = "7e 30 30"
                      Forms.Camset.ReceiveStatusLabel.Text = ""
                      ClearCameraLog()
                      Forms.DirectCommand.SendDirectCommandButton.PerformClick()
                      Assert.True(CameraLogged("<- 010A6~00"))
                      Assert.True(CameraLogged("-> ~02"))
                      ' The reply reaches the program (which does not wait for it)
                      Assert.True(WaitUntil(Function() Forms.Camset.ReceiveStatusLabel.Text.StartsWith("Receive :: 0A,30,31,30,43,36,7E,30,32,")))
                  End Sub)
    End Sub

    <Fact>
    Public Sub BadCommandsAreRefusedAndNothingIsSent()
        Dim Shown As New List(Of String)

        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.CustomCommand)
                      ClearCameraLog()
                      For Each Typed As String In New String() {"", "4F 3", "4F  30", "0A"}
                          Forms.DirectCommand.DirectCommandtext.Text = Typed
                          AnswerOK("Info", Shown)
                          Forms.DirectCommand.SendDirectCommandButton.PerformClick()
                      Next
                      Assert.False(CameraLogged("<- "))
                  End Sub)

        Assert.Equal(New String() {"No command to send", "Incorrectly Formated Command", "Incorrectly Formated Command", "Invalid Hex Values"}, Shown.ToArray())
    End Sub

End Class
