Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Data monitor page (Hardware Testing > Data Monitor): the traffic of the link, as hex or ASCII,
''' with time stamps and line breaks; clear and save.
''' </summary>
Public Class DataMonitorTests
    Inherits PageTestSteps

    ' The GetPosition request ("O") to address 1, checksum FA
    Private Const PositionRequest As String = "Tx :: 0A 30 31 30 38 36 4F FA"

    ''' <summary>
    ''' Logs the traffic with the given options, from a clean box, while Steps run; the options are
    ''' put back after.
    ''' </summary>
    Private Shared Sub Monitor(ByVal Ascii As Boolean, ByVal TimeStamp As Boolean, ByVal After50ms As Boolean, ByVal BreakBefore As String, ByVal BreakAfter As String, ByVal Steps As Action)
        UseFvCamera("300/400/440")
        With Forms.DataMonitor
            Forms.Camset.SwitchActiveForm(Pages.DataMon)
            .DisplayASCIICheck.Checked = Ascii
            .TimeStampCheck.Checked = TimeStamp
            .CommsTimeCheck.Checked = After50ms
            .LineBreakBeforeCharacterText.Text = BreakBefore
            .LineBreakAfterCharacterText.Text = BreakAfter
            .LogCommsCheck.Checked = True
            Try
                .ClearCommsButton.PerformClick()
                Steps()
            Finally
                .LogCommsCheck.Checked = False
                .DisplayASCIICheck.Checked = False
                .TimeStampCheck.Checked = False
                .CommsTimeCheck.Checked = False
                .LineBreakBeforeCharacterText.Text = ""
                .LineBreakAfterCharacterText.Text = ""
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Sends a command from the custom command page, as typed there, and comes back to the
    ''' data monitor.
    ''' </summary>
    Private Shared Sub SendCustom(ByVal Typed As String)
        Forms.Camset.SwitchActiveForm(Pages.CustomCommand)
        Forms.DirectCommand.DirectCommandtext.Text = Typed
        Forms.DirectCommand.SendDirectCommandButton.PerformClick()
        Forms.Camset.SwitchActiveForm(Pages.DataMon)
    End Sub

    Private Shared Function Lines() As String()
        Return Forms.DataMonitor.CommsText.Lines
    End Function

    <Fact>
    Public Sub DataMonitorLogsTxAndRxAndSavesAndClears()
        Dim Saved As String = NewFileName(".txt")
        Dim Shown() As String = Nothing

        OnProgram(Sub() Monitor(False, False, False, "", "", Sub()
                                                                  SendCustom("4F")
                                                                  ' The reply: LF, address, length 14 (20 bytes), "6O", 12 hex, checksum
                                                                  Assert.True(WaitUntil(Function() Lines().Length = 2 AndAlso Split(Trim(Lines()(1)), " ").Length = 22))
                                                                  Assert.Equal(PositionRequest, Trim(Lines()(0)))
                                                                  Assert.StartsWith("Rx :: 0A 30 31 31 34 36 4F ", Lines()(1))
                                                                  Shown = Lines()
                                                                  InDialog("Save Comms Data", Sub(Dialog) SaveFileAs(Dialog, Saved))
                                                                  Forms.DataMonitor.SaveCommsButton.PerformClick()
                                                                  Forms.DataMonitor.ClearCommsButton.PerformClick()
                                                                  Assert.Equal("", Forms.DataMonitor.CommsText.Text)
                                                                  Assert.Equal("Transmit :: ", Forms.Camset.TransmitStatusLabel.Text)
                                                              End Sub))

        Assert.Equal(Shown, File.ReadAllLines(Saved))
        File.Delete(Saved)
    End Sub

    <Fact>
    Public Sub DataMonitorShowsAsciiWithTimeStampsAndBreaksLinesAtTheGivenBytes()
        Dim Stamped As String = "^\d\d:\d\d:\d\d\.\d\d\d "

        OnProgram(Sub()
                      ' Break before "O"
                      Monitor(True, True, False, "4F", "", Sub()
                                                                SendCustom("4F")
                                                                Assert.True(WaitUntil(Function() Lines().Length = 4))
                                                                Assert.Matches(Stamped & "Tx :: <0A>01086$", Lines()(0))
                                                                Assert.Matches(Stamped & "Tx :: O" & ChrW(&HFA) & "$", Lines()(1))
                                                                Assert.Matches(Stamped & "Rx :: <0A>01146$", Lines()(2))
                                                                Assert.Matches(Stamped & "Rx :: O[0-9A-F]{12}.$", Lines()(3))
                                                            End Sub)
                      ' Break after the line feed, no time stamp
                      Monitor(True, False, False, "", "0A", Sub()
                                                                SendCustom("4F")
                                                                Assert.True(WaitUntil(Function() Lines().Length = 4))
                                                                Assert.Equal("Tx :: <0A>", Lines()(0))
                                                                Assert.Equal("Tx :: 01086O" & ChrW(&HFA), Lines()(1))
                                                                Assert.Equal("Rx :: <0A>", Lines()(2))
                                                            End Sub)
                  End Sub)
    End Sub

    <Fact>
    Public Sub FiftyMillisecondsWithoutDataStartANewLineOnlyWhenTicked()
        OnProgram(Sub()
                      ' Nothing answers at address 2, so two requests follow each other with no
                      ' change of direction.
                      For Each After50ms As Boolean In New Boolean() {False, True}
                          Monitor(False, False, After50ms, "", "", Sub()
                                                                       Forms.Camset.CurrentAddress.Text = "2"
                                                                       Try
                                                                           SendCustom("4F")
                                                                           Forms.Camset.Delay(100)
                                                                           SendCustom("4F")
                                                                       Finally
                                                                           Forms.Camset.CurrentAddress.Text = CStr(CameraAddress)
                                                                       End Try
                                                                       If After50ms Then
                                                                           Assert.Equal(New String() {"Tx :: 0A 30 32 30 38 36 4F F9", "Tx :: 0A 30 32 30 38 36 4F F9"}, Lines().Select(Function(Line) Trim(Line)).ToArray())
                                                                       Else
                                                                           Assert.Equal(New String() {"Tx :: 0A 30 32 30 38 36 4F F9 0A 30 32 30 38 36 4F F9"}, Lines().Select(Function(Line) Trim(Line)).ToArray())
                                                                       End If
                                                                   End Sub)
                      Next
                  End Sub)
    End Sub

    <Fact>
    Public Sub NothingIsLoggedWithLogCommsUnticked()
        OnProgram(Sub()
                      Monitor(False, False, False, "", "", Sub()
                                                               Forms.DataMonitor.LogCommsCheck.Checked = False
                                                               Forms.Camset.ReceiveStatusLabel.Text = ""
                                                               SendCustom("4F")
                                                               ' The reply came back to the protocol, which shows it on the status line.
                                                               Assert.True(WaitUntil(Function() Forms.Camset.ReceiveStatusLabel.Text.StartsWith("Receive :: 0A,30,31,31,34,36,4F,")))
                                                               Assert.Equal("", Forms.DataMonitor.CommsText.Text)
                                                           End Sub)
                  End Sub)
    End Sub

End Class

''' <summary>
''' Motor test page (Hardware Testing > Motor Test): the camera's pot test readings, plotted until
''' the test is stopped.
''' </summary>
Public Class MotorTestTests
    Inherits PageTestSteps

    Private Shared Function PanRows() As Integer
        Return OnProgram(Function() Forms.Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count)
    End Function

    <Fact>
    Public Sub MotorTestPlotsThePotReadingsUntilStoppedAndSavesThePlot()
        Dim Plot As String = NewFileName(".jpg")
        Dim Rows As Integer

        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.PotTest)
                      Forms.MotorTestSettings.MotorTest6EControlCardRadio.Checked = True
                      Forms.MotorTestMain.MotorTestClearButton.PerformClick()
                      ClearCameraLog()
                      Forms.MotorTestMain.MotorTestStartButton.PerformClick()
                  End Sub)
        ' The test loop runs in the page's timer, on the program's thread.
        Dim Until As Date = Now.AddSeconds(5)
        Do While PanRows() < 5 And Now < Until
            Threading.Thread.Sleep(50)
        Loop
        OnProgram(Sub() Forms.MotorTestMain.MotorTestStopTestButton.PerformClick())
        Threading.Thread.Sleep(300)
        Rows = PanRows()
        Threading.Thread.Sleep(500)
        Assert.Equal(Rows, PanRows())

        OnProgram(Sub()
                      Assert.InRange(Rows, 5, 1000)
                      Assert.False(Forms.Camset.RunPotTest)
                      Assert.True(CameraLogged("<- 01086t"))
                      Assert.True(CameraLogged("-> t0000"))
                      ' Each reading is a row and a point on every trace (pan position first).
                      Dim Pane As ZedGraph.GraphPane = Forms.MotorTestMain.MotorTestGraphPane.GraphPane
                      Assert.Equal(11, Pane.CurveList.Count)
                      Assert.Equal(Rows, Pane.CurveList(0).Points.Count)
                      Dim Last As DataRow = Forms.Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Rows - 1)
                      Assert.Equal(CStr(Last.Item("Position")), Forms.MotorTestMain.PanPosLabel.Text)
                      Assert.Equal(CDbl(Last.Item("Position")), Pane.CurveList(0).Points(Rows - 1).Y)
                      ' 6E control card: 24 V less a little for moving motors
                      Assert.InRange(Val(Forms.MotorTestMain.PSULevelLabel.Text), 20.0, 24.0)
                      ' A drag across the graph does not stop the program.
                      With Forms.MotorTestMain.MotorTestGraphPane
                          MouseOn(Forms.MotorTestMain.MotorTestGraphPane, New Drawing.Point(.Width \ 3, .Height \ 2), "mousedown 1 mousemove_relative 40 0 mouseup 1")
                      End With
                      InDialog("Save As", Sub(Dialog) SaveFileAs(Dialog, Plot))
                      Forms.MotorTestMain.MotorTestSaveData.PerformClick()
                  End Sub)

        Dim Saved() As Byte = File.ReadAllBytes(Plot)
        Assert.Equal(New Byte() {&HFF, &HD8}, Saved.Take(2).ToArray())
        File.Delete(Plot)
    End Sub

End Class

''' <summary>
''' Rotation analyser page (Advanced Setups > Rotational Analyser): a manual capture, its graph,
''' results and report.
''' </summary>
Public Class RotationAnalyserTests
    Inherits PageTestSteps

    <Fact>
    Public Sub ManualCaptureGraphsThePwmAndSavesTheReport()
        Dim Report As String = NewFileName(".doc")
        Dim Shown As New List(Of String)

        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.RotationalAnalyser)
                      With Forms.RotationAnalyser
                          .TestModeManualRadio.Checked = True
                          ' Up: a run to the bottom end first (7 s), then the capture.
                          .DirectionUp.Checked = True
                          .Duration10s.Checked = True
                          .SpeedTrackBar.Value = 50
                          ClearCameraLog()
                          .RotationAnalyserStart.PerformClick()

                          ' Down at full speed, then up at 50 % (tilt speed 7F), then stopped. The
                          ' protocol keeps the last pan and zoom direction bits, so only the tilt
                          ' bits (on, down) of the motion byte are known.
                          Assert.True(CameraLoggedLike("<- 01126G[0-9A-F][CD]"))
                          Assert.True(CameraLoggedLike("<- 01126G[0-9A-F][89]"))
                          Assert.True(CameraLogged("-> t"))
                          Assert.True(CameraLogged("0000007F0087"))
                          Assert.Equal("Test Complete", .MICTesterStatusBarLabel.Text)
                          Assert.True(.RotationAnalyserStart.Enabled)
                          ' One pass, every reading a point
                          Dim Rows As Integer = Forms.Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows.Count
                          Assert.InRange(Rows, 20, 10000)
                          Assert.Equal(New String() {"PWM"}, .RotationAnalyserGraph.GraphPane.CurveList.Select(Function(Curve) Curve.Label.Text).ToArray())
                          Assert.Equal(Rows, .RotationAnalyserGraph.GraphPane.CurveList(0).Points.Count)
                          ' The camera drives the tilt motor at PWM 40 + 3/4 of the speed
                          Assert.Equal(": 135", .TestResultsMaxPWMLabel.Text)
                          Assert.Equal(": 135", .TestResultsMinPWMLabel.Text)

                          ' A click on the graph sends the camera to the tilt of that reading (Up
                          ' is a tilt run), while the hand goes on moving.
                          Dim Chart As Drawing.RectangleF = .RotationAnalyserGraph.GraphPane.Chart.Rect
                          Dim Spot As New Drawing.Point(CInt(Chart.X + Chart.Width / 2), CInt(Chart.Y + Chart.Height / 2))
                          Dim Reading, PWM As Double
                          .RotationAnalyserGraph.GraphPane.ReverseTransform(Spot, Reading, PWM)
                          ClearCameraLog()
                          MouseOn(.RotationAnalyserGraph, Spot, "click 1 sleep 0.1 mousemove_relative 20 0")
                          ' Pan as it is, then tilt (the camera's tilt offset is 0)
                          Assert.True(CameraLoggedLike("<- 01146N[0-9A-F]{3}" & Hex(CInt(Reading)).PadLeft(3, "0"c)))
                          ' A drag across the graph does not stop the program.
                          MouseOn(.RotationAnalyserGraph, Spot, "mousedown 1 mousemove_relative 40 0 mouseup 1")

                          ' Mono's rich text box cannot paste the graph picture: it says so.
                          AnswerOK("", Shown)
                          InDialog("Save a Test Report", Sub(Dialog) SaveFileAs(Dialog, Report))
                          InDialog("Print Results", Sub(Box) Box.Controls.OfType(Of Button)().First(Function(Choice) Choice.Text = "No").PerformClick())
                          .RotationAnalyserSave.PerformClick()
                          Assert.StartsWith("MIC Rotation Analyser Results :: 123456789" & vbCrLf, .RotationAnalyserReport.Text)
                          Assert.Contains("Test Direction" & vbTab & "Up" & vbCrLf, .RotationAnalyserReport.Text)
                          Assert.Contains("Max PWM" & vbTab & vbTab & "135" & vbCrLf, .RotationAnalyserReport.Text)
                      End With
                  End Sub)

        Try
            ' The report is rich text, whatever the name
            Assert.StartsWith("{\rtf", File.ReadAllText(Report))
            Assert.Contains("Max PWM", File.ReadAllText(Report))
        Finally
            File.Delete(Report)
        End Try
    End Sub

End Class
