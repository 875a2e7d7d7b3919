Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' MIC statistics page (Diagnostics > MIC Statistics): readings and timers from the camera.
''' </summary>
Public Class StatisticsTests
    Inherits PageTestSteps

    ''' <summary>
    ''' Each name is the prefix of five text boxes whose names end in W, D, H, M or S.
    ''' </summary>
    Private Shared ReadOnly TimerNames() As String = {"SinceBuilt", "OnTour", "Panning", "Tilting", "Stationary", "Wiping", "IR"}

    Private Shared Function TimerBox(ByVal Name As String) As TextBox
        ' Find searches nested containers too. Single throws unless exactly one control has the
        ' name, and CType throws if that control is not a TextBox.
        Return CType(Forms.TemperatureTimers.Controls.Find(Name, True).Single(), TextBox)
    End Function

    ' A timer's weeks, days, hours, minutes and seconds boxes, in seconds
    Private Shared Function TimerSeconds(ByVal Name As String) As Integer
        ' With W=1, D=2, H=3, M=4 and S=5, this gives ((1*7+2)*24+3)*3600 + 4*60 + 5 = 219*3600 +
        ' 245 = 788645 seconds. Two-digit boxes keep the result well within Integer.
        Return ((CInt(TimerBox(Name & "W").Text) * 7 + CInt(TimerBox(Name & "D").Text)) * 24 + CInt(TimerBox(Name & "H").Text)) * 3600 + _
            CInt(TimerBox(Name & "M").Text) * 60 + CInt(TimerBox(Name & "S").Text)
    End Function

    <Fact>
    Public Sub TemperatureAndHumidityComeFromTheCameraOverTheSerialPort()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.Temperature)
                      ClearCameraLog()
                      Forms.TemperatureTimers.GetTemperatureButton.PerformClick()
                      ' The test passes only if this exact entry appears in the camera log after
                      ' Get Readings is clicked.
                      Assert.True(CameraLogged("<- 010A6~05"))
                      With Forms.TemperatureTimers
                          ' Val reads the number at the start of the label text, so any unit
                          ' written after the number does not stop the range check.
                          Assert.InRange(Val(.CurrentTempLabel.Text), 19.0, 40.0)
                          Assert.InRange(Val(.CurrentHumidityLabel.Text), 1.0, 100.0)
                          ' The camera brings its highest and lowest up to date every 100 ms.
                          Assert.InRange(Val(.CurrentTempLabel.Text), Val(.MinTempLabel.Text) - 0.1, Val(.MaxTempLabel.Text) + 0.1)
                          Assert.InRange(Val(.CurrentHumidityLabel.Text), Val(.MinHumidityLabel.Text) - 0.1, Val(.MaxHumidityLabel.Text) + 0.1)
                          ' After the read, the button is expected to show "Get Readings" again.
                          Assert.Equal("Get Readings", .GetTemperatureButton.Text)
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub TimersComeFromTheCameraAndCountOn()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.Temperature)
                      For Each Name As String In TimerNames
                          For Each Part As String In New String() {"W", "D", "H", "M", "S"}
                              ' Every box is blanked first, so the two-digit check below proves
                              ' that the read refilled each of them.
                              TimerBox(Name & Part).Text = ""
                          Next
                      Next
                      ClearCameraLog()
                      Forms.TemperatureTimers.GetTimersButton.PerformClick()
                      Assert.True(CameraLogged("<- 010A6~07"))
                      ' Getting the timers is expected to log two reads, ~07 and ~0D.
                      Assert.True(CameraLogged("<- 010A6~0D"))
                      For Each Name As String In TimerNames
                          For Each Part As String In New String() {"W", "D", "H", "M", "S"}
                              Assert.Matches("^\d\d$", TimerBox(Name & Part).Text)
                          Next
                      Next
                      Dim Before As Integer = TimerSeconds("SinceBuilt")
                      ' The stationary time cannot exceed the time since built, which is read just
                      ' before.
                      Assert.InRange(TimerSeconds("Stationary"), 0, Before)

                      ' The camera counts on, and the page reads the new time.
                      Forms.Camset.Delay(1100)
                      Forms.TemperatureTimers.GetTimersButton.PerformClick()
                      Assert.InRange(TimerSeconds("SinceBuilt") - Before, 1, 3)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ClearStatisticsIsNotOfferedWithoutAdvancedAccess()
        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.Temperature)
                      Assert.True(Forms.TemperatureTimers.GetTimersButton.Visible)
                      Assert.False(Forms.TemperatureTimers.ClearStatsButton.Visible)
                      ClearCameraLog()
                      ' The button is hidden, and PerformClick does nothing on a control that
                      ' cannot be selected, so no "~06" should reach the log.
                      Forms.TemperatureTimers.ClearStatsButton.PerformClick()
                      Assert.False(CameraLogged("~06"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub ReadingsNeedTwoWayCommunications()
        ' The list is made outside OnProgram so that it can be checked after the program has
        ' finished.
        Dim Shown As New List(Of String)

        OnProgram(Sub()
                      UseFvCamera("300/400/440")
                      Forms.Camset.SwitchActiveForm(Pages.Temperature)
                      ' The wiring choice in use is remembered so that Finally restores exactly
                      ' that choice. First throws if none of the three radios is checked.
                      Dim Wiring As RadioButton = {Forms.CamsetSettings.FourWire, Forms.CamsetSettings.HalfDuplex, Forms.CamsetSettings.TwoWire}.First(Function(Choice) Choice.Checked)
                      Forms.CamsetSettings.TwoWire.Checked = True
                      Try
                          ' AnswerOK is called before each click whose message is expected in
                          ' Shown.
                          AnswerOK("Info", Shown)
                          Forms.TemperatureTimers.GetTemperatureButton.PerformClick()
                          AnswerOK("Info", Shown)
                          Forms.TemperatureTimers.GetTimersButton.PerformClick()
                      Finally
                          Wiring.Checked = True
                      End Try
                  End Sub)

        ' Both buttons must have given the same refusal, one message each, in click order.
        Assert.Equal(New String() {"Only works with 2 way communications", "Only works with 2 way communications"}, Shown.ToArray())
    End Sub

End Class
