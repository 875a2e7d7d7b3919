Imports System.Reflection
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Steps shared by the control, settings and other protocol tests (a base class, so that their
''' names stay out of the other test files' way): the state a test starts from, the mouse and
''' keyboard as the program sees them, and the camera's position read back through the protocol.
''' </summary>
Public MustInherit Class CameraControlTest

    Protected Const Fv400 As String = "300/400/440"
    Protected Const Fv500 As String = "500"

    ' The manual control frame ("G", motion, options, lens, pan speed, tilt speed) with nothing
    ' moving, as Prepare leaves the page: auto iris and auto focus, normal zoom speed, no
    ' auxiliary on. The pan direction bit stays as the last move left it: StopFrame after a move
    ' left, StopRightFrame after a move right.
    Protected Const StopFrame As String = "G0032000000"
    Protected Const StopRightFrame As String = "G0132000000"

    ''' <summary>
    ''' Chooses the model and protocol on the serial port, four-wire, the camera's address and
    ''' the page; clears the PTZ page's boxes (setting Checked sends nothing), puts the speed at
    ''' 50%, stops the camera and forgets the camera log.
    ''' </summary>
    Protected Shared Sub Prepare(ByVal Model As String, ByVal Page As Pages, Optional ByVal Protocol As String = "FV")
        UseCamera(Model, Protocol)
        With Forms.AuxQuickStart
            For Each Box As CheckBox In New CheckBox() {.WiperCheck, .WasherCheck, .IRCheck, .DZCheck, .PTZScaleCheck, .AutoPanCheck, .SlowZoomCheck, .OnScreenDataCheck, .LatchPTZCheck}
                Box.Checked = False
            Next
            .AutoFocusRadio.Checked = True
            .AutoIrisRadio.Checked = True
        End With
        Forms.CamsetSettings.FourWire.Checked = True
        If Forms.Camset.CurrentAddress.Text <> CStr(CameraAddress) Then Forms.Camset.CurrentAddress.Text = CStr(CameraAddress)
        Forms.Camset.UpdateSpeedTrackBars(50)
        Forms.Camset.SwitchActiveForm(Page)
        ' The protocols keep each axis's last direction and send it even when the axis stops, so
        ' a brief move left, up, in and near, then a stop, leaves the stop frame as expected.
        With Forms.Camset.Protocol
            .Left(1)
            .Up(1)
            .ZoomIn()
            .FocusNear()
            .StopMic()
        End With
        ClearCameraLog()
    End Sub

    ' Raises one of a control's protected On... methods, as the window message would.
    Private Shared Sub Raise(ByVal Target As System.Windows.Forms.Control, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {Args.GetType()}, Nothing).Invoke(Target, New Object() {Args})
    End Sub

    Private Shared Function LeftMouse() As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
    End Function

    ''' <summary>
    ''' The left mouse button goes down on a button (and stays down).
    ''' </summary>
    Protected Shared Sub Press(ByVal Target As ButtonBase)
        Raise(Target, "OnMouseDown", LeftMouse())
    End Sub

    Protected Shared Sub Release(ByVal Target As ButtonBase)
        Raise(Target, "OnMouseUp", LeftMouse())
    End Sub

    ''' <summary>
    ''' A mouse click that raises MouseClick (PerformClick raises only Click).
    ''' </summary>
    Protected Shared Sub MouseClickOn(ByVal Target As ButtonBase)
        Raise(Target, "OnMouseClick", LeftMouse())
    End Sub

    ''' <summary>
    ''' A click on a check box: it flips, then its Click handlers run.
    ''' </summary>
    Protected Shared Sub ClickBox(ByVal Box As CheckBox)
        Raise(Box, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A key goes down, as the pages pass it on. The program takes a key only when its keyboard
    ''' timer has let keys through again since the last one, so this waits for that first.
    ''' </summary>
    Protected Shared Sub KeyDown(ByVal Key As Keys, Optional ByVal Shift As Boolean = False)
        WaitFor(Function() Not Forms.Camset.KeyboardControlTimer.Enabled)
        Forms.Camset.DecodeKeyDownEvent(Key, Shift)
    End Sub

    Protected Shared Sub KeyUp(ByVal Key As Keys, Optional ByVal Shift As Boolean = False)
        Forms.Camset.DecodeKeyUpEvent(Key, Shift)
    End Sub

    ''' <summary>
    ''' A key goes down on a page, which sees it first (KeyPreview) whatever control has the focus.
    ''' </summary>
    Protected Shared Sub KeyDownOn(ByVal Page As Form, ByVal Key As Keys)
        WaitFor(Function() Not Forms.Camset.KeyboardControlTimer.Enabled)
        Raise(Page, "OnKeyDown", New KeyEventArgs(Key))
    End Sub

    ''' <summary>
    ''' Lets the program run for a while.
    ''' </summary>
    Protected Shared Sub Pause(ByVal Milliseconds As Integer)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Lets the program run until Condition holds, for up to Seconds; says whether it held.
    ''' </summary>
    Protected Shared Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Double = 3) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' The camera's position, read back with the protocol's own request.
    ''' </summary>
    Protected Shared Function Position() As MICPosition
        Return Forms.Camset.Protocol.GetPosition()
    End Function

    ''' <summary>
    ''' Sends the camera to Target with the protocol's position command and waits until it is there.
    ''' </summary>
    Protected Shared Sub MoveTo(ByVal Target As MICPosition)
        Forms.Camset.Protocol.GoToPosition(Target)
        Assert.True(WaitFor(Function() Position().PanPos = Target.PanPos), "The camera did not reach pan " & Target.PanPos)
    End Sub

    ''' <summary>
    ''' The position Counts further right in pan (pan goes round: 4095 is next to 0).
    ''' </summary>
    Protected Shared Function PannedRight(ByVal From As MICPosition, ByVal Counts As Integer) As MICPosition
        PannedRight = From
        PannedRight.PanPos = (From.PanPos - Counts + 4096) Mod 4096
    End Function

    ''' <summary>
    ''' How far the camera panned left from Before to After, in counts.
    ''' </summary>
    Protected Shared Function Leftward(ByVal Before As MICPosition, ByVal After As MICPosition) As Integer
        Return (After.PanPos - Before.PanPos + 4096) Mod 4096
    End Function

    ''' <summary>
    ''' Runs Steps and presses the first button of the message box they show. Returns the box's
    ''' message (Mono's box keeps it in a field of its own), or Nothing when no box came.
    ''' </summary>
    Protected Shared Function MessageBoxFrom(ByVal Steps As Action) As String
        Dim Message As String = Nothing

        AnsweredModal(Steps, Sub(Box)
                                 Message = CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
                                 Box.Controls.OfType(Of Button)().First().PerformClick()
                             End Sub)

        Return Message
    End Function

    ''' <summary>
    ''' Runs Steps and types FileName into the file dialog they show, then accepts it.
    ''' </summary>
    Protected Shared Sub ChooseFileIn(ByVal FileName As String, ByVal Steps As Action)
        Assert.True(AnsweredModal(Steps, Sub(Dialog)
                                             Dialog.Controls.OfType(Of ComboBox)().First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                                             CType(Dialog.AcceptButton, Button).PerformClick()
                                         End Sub), "No file dialog came.")
    End Sub

    ''' <summary>
    ''' A file name of this test run's own in the temporary folder.
    ''' </summary>
    Protected Shared Function TestFile(ByVal Name As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "camset-" & Guid.NewGuid().ToString("N") & "-" & Name)
    End Function

End Class

''' <summary>
''' Keyboard control of the camera (the keys the pages pass to Camset.DecodeKeyDownEvent and
''' DecodeKeyUpEvent), FV protocol on the serial port.
''' </summary>
Public Class KeyboardTests
    Inherits CameraControlTest

    <Fact>
    Public Sub NumPad4PansTheCameraLeftUntilTheKeyIsReleased()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Dim Before As MICPosition = Position()

                      KeyDown(Keys.NumPad4)
                      ' Pan on and left, pan speed 50% = 7F
                      Assert.True(CameraLogged("G0232007F00"))
                      Pause(400)
                      KeyUp(Keys.NumPad4)
                      Assert.True(CameraLogged(StopFrame))

                      Dim Stopped As MICPosition = Position()
                      Assert.InRange(Leftward(Before, Stopped), 40, 600)
                      Pause(300)
                      Assert.Equal(Stopped.PanPos, Position().PanPos)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ShiftAndADigitLearnAPresetAndTheDigitGoesBackToIt()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Dim Learnt As MICPosition = Position()

                      KeyDown(Keys.D4, True)
                      KeyUp(Keys.D4, True)
                      Assert.True(CameraLogged("M04"))

                      ' Away from the learnt position, on the side that does not cross 0
                      MoveTo(PannedRight(Learnt, If(Learnt.PanPos >= 300, 300, -300)))
                      KeyDown(Keys.D4)
                      KeyUp(Keys.D4)
                      Assert.True(CameraLogged("L04"))
                      Assert.True(WaitFor(Function() Position().PanPos = Learnt.PanPos))
                  End Sub)
    End Sub

    <Fact>
    Public Sub CtrlAndAltChordsLearnAndRecallATwoDigitPresetWhenReleased()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)

                      KeyDown(Keys.ControlKey)
                      KeyDown(Keys.NumPad1)
                      KeyUp(Keys.NumPad1)
                      KeyDown(Keys.NumPad2)
                      KeyUp(Keys.NumPad2)
                      KeyUp(Keys.ControlKey)
                      Assert.True(CameraLogged("M0C"))

                      KeyDown(Keys.Menu)
                      KeyDown(Keys.NumPad1)
                      KeyDown(Keys.NumPad2)
                      KeyUp(Keys.Menu)
                      Assert.True(CameraLogged("L0C"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Alt and a numpad digit typed on the keyboard go to that preset when Alt is let go, and the
    ''' keys after it still reach the camera (the menu does not keep the keyboard). The keys come
    ''' through the program's own message loop, which the test leaves alone meanwhile; the program
    ''' takes a key only a tenth of a second after the last.
    ''' </summary>
    <Fact>
    Public Sub AltAndANumpadDigitOnTheKeyboardGoToThePresetAndLeaveTheKeysWorking()
        ' The display's keys go to the window under the pointer.
        Dim Over As Drawing.Point = OnProgram(Function()
                                                  Prepare(Fv400, Pages.PTZ)
                                                  Forms.PTZControls.SpeedTrackBar.Focus()
                                                  WaitFor(Function() Not Forms.Camset.KeyboardControlTimer.Enabled)
                                                  ClearCameraLog()
                                                  Return Forms.PTZControls.PointToScreen(New Drawing.Point(2, 2))
                                              End Function)

        XDoTool("mousemove --sync " & Over.X & " " & Over.Y & " keydown Alt_L sleep 0.5 key KP_3 sleep 0.5 keyup Alt_L sleep 0.5 key 1")
        OnProgram(Sub()
                      Assert.True(CameraLogged("L03"))
                      Assert.True(CameraLogged("L01"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub SpeedKeysStepTheSpeedByTenWithinOneAndAHundred()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      With Forms.PTZControls
                          Forms.Camset.UpdateSpeedTrackBars(85)
                          KeyDown(Keys.OemPeriod)
                          Assert.Equal(95, .SpeedTrackBar.Value)
                          KeyDown(Keys.NumPad3)
                          Assert.Equal(100, .SpeedTrackBar.Value)
                          Assert.Equal("100%", .SpeedLabel.Text)

                          Forms.Camset.UpdateSpeedTrackBars(15)
                          KeyDown(Keys.Oemcomma)
                          Assert.Equal(5, .SpeedTrackBar.Value)
                          KeyDown(Keys.NumPad1)
                          Assert.Equal(1, .SpeedTrackBar.Value)
                          Assert.Equal("1%", .SpeedLabel.Text)
                      End With

                      ' The next move goes at the new speed: 1% is speed byte 3.
                      KeyDown(Keys.NumPad6)
                      Assert.True(CameraLogged("G0332000300"))
                      KeyUp(Keys.NumPad6)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AKeyStraightAfterAnotherIsIgnoredUntilTheKeyboardTimerAllowsKeys()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      KeyDown(Keys.OemPeriod)
                      Forms.Camset.DecodeKeyDownEvent(Keys.OemPeriod, False)
                      Assert.Equal(60, Forms.PTZControls.SpeedTrackBar.Value)
                      KeyDown(Keys.OemPeriod)
                      Assert.Equal(70, Forms.PTZControls.SpeedTrackBar.Value)
                  End Sub)
    End Sub

    <Fact>
    Public Sub WithLatchPtzTheCameraKeepsMovingAfterKeyUpUntilNum5()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Forms.AuxQuickStart.LatchPTZCheck.Checked = True
                      Try
                          KeyDown(Keys.NumPad6)
                          KeyUp(Keys.NumPad6)
                          Dim Released As MICPosition = Position()
                          Pause(300)
                          Assert.NotEqual(Released.PanPos, Position().PanPos)

                          KeyDown(Keys.NumPad5)
                          Assert.True(CameraLogged(StopRightFrame))
                          Dim Stopped As MICPosition = Position()
                          Pause(300)
                          Assert.Equal(Stopped.PanPos, Position().PanPos)
                      Finally
                          Forms.AuxQuickStart.LatchPTZCheck.Checked = False
                          Forms.Camset.Protocol.StopMic()
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub NumSlashAndNumStarToggleWiperAndIrOnThePageAndTheCamera()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      KeyDown(Keys.Divide)
                      Assert.True(Forms.AuxQuickStart.WiperCheck.Checked)
                      Assert.True(CameraLogged("G0032400000"))
                      KeyDown(Keys.Multiply)
                      Assert.True(Forms.AuxQuickStart.IRCheck.Checked)
                      Assert.True(CameraLogged("G0032580000"))
                      KeyDown(Keys.Divide)
                      Assert.False(Forms.AuxQuickStart.WiperCheck.Checked)
                      Assert.True(CameraLogged("G0032180000"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub KeysTypedIntoATextBoxDoNotDriveTheCamera()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PresetsAndTours)
                      With Forms.PresetsTours
                          .ActiveControl = .PresetNumberText
                          KeyDownOn(Forms.PresetsTours, Keys.D4)
                          ' Not taken: a taken key starts the keyboard timer.
                          Assert.False(Forms.Camset.KeyboardControlTimer.Enabled)

                          .ActiveControl = .GotoPresetButton
                          KeyDownOn(Forms.PresetsTours, Keys.D5)
                          Assert.True(CameraLogged("L05"))
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub InTwoWireModeFramesSayTwoWireAndNoReplyIsRead()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Forms.CamsetSettings.TwoWire.Checked = True
                      Try
                          KeyDown(Keys.D6, True)
                          ' Length 0A, direction 2
                          Assert.True(CameraLogged("010A2M06"))
                          ' The camera is at its position, but nothing is read back.
                          Assert.Equal(0, Position().PanPos)
                      Finally
                          Forms.CamsetSettings.FourWire.Checked = True
                      End Try
                      Assert.NotEqual(0, Position().PanPos)
                  End Sub)
    End Sub

End Class

''' <summary>
''' The PTZ and auxiliaries page (the start page) and Settings > Quick Start.
''' </summary>
Public Class PtzPageTests
    Inherits CameraControlTest

    <Fact>
    Public Sub QuickStartShowsThePtzPageWithTheSharedPtzControls()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.GeneralControl)
                      Forms.Camset.QuickStartToolStripMenuItem.PerformClick()
                      Assert.Equal(CInt(Pages.PTZ), Forms.Camset.CurrentForm)
                      Assert.True(Forms.Camset.CamsetActivePanel.Controls.Contains(Forms.AuxQuickStart))
                      Assert.False(Forms.Camset.CamsetActivePanel.Controls.Contains(Forms.SettingsControl))
                      Assert.True(Forms.AuxQuickStart.PTZPanel.Controls.Contains(Forms.PTZControls))
                      Assert.NotEqual("", Forms.AuxQuickStart.QuickStartLabel.Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub HoldingTheLeftButtonPansTheCameraAndReleasingStopsIt()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Dim Before As MICPosition = Position()

                      Press(Forms.PTZControls.LeftButton)
                      Assert.True(CameraLogged("G0232007F00"))
                      Pause(400)
                      Release(Forms.PTZControls.LeftButton)
                      Assert.True(CameraLogged(StopFrame))

                      Dim Stopped As MICPosition = Position()
                      Assert.InRange(Leftward(Before, Stopped), 40, 600)
                      Pause(300)
                      Assert.Equal(Stopped.PanPos, Position().PanPos)
                  End Sub)
    End Sub

    <Fact>
    Public Sub WithLatchPtzReleasingAButtonLeavesTheCameraMovingUntilStop()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Forms.AuxQuickStart.LatchPTZCheck.Checked = True
                      Try
                          Press(Forms.PTZControls.RightButton)
                          Release(Forms.PTZControls.RightButton)
                          Dim Released As MICPosition = Position()
                          Pause(300)
                          Assert.NotEqual(Released.PanPos, Position().PanPos)

                          MouseClickOn(Forms.PTZControls.StopButton)
                          Assert.True(CameraLogged(StopRightFrame))
                          Dim Stopped As MICPosition = Position()
                          Pause(300)
                          Assert.Equal(Stopped.PanPos, Position().PanPos)
                      Finally
                          Forms.AuxQuickStart.LatchPTZCheck.Checked = False
                          Forms.Camset.Protocol.StopMic()
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub WiperWasherAndIrBoxesSwitchTheirAuxiliaries()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      With Forms.AuxQuickStart
                          ' Lens byte: wiper 40, washer 20, IR 18
                          ClickBox(.WiperCheck)
                          Assert.True(CameraLogged("G0032400000"))
                          ClickBox(.WasherCheck)
                          Assert.True(CameraLogged("G0032600000"))
                          ClickBox(.IRCheck)
                          Assert.True(CameraLogged("G0032780000"))
                          ClickBox(.WiperCheck)
                          ClickBox(.WasherCheck)
                          ClickBox(.IRCheck)
                          Assert.True(CameraLogged(StopFrame))
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub FocusAndIrisButtonsDriveTheLensWhileHeld()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      With Forms.AuxQuickStart
                          .ManualFocusRadio.PerformClick()
                          Assert.True(CameraLogged("G0032010000"))
                          Press(.FocusNearButton)
                          ' Focus on, near
                          Assert.True(CameraLogged("G8032010000"))
                          Release(.FocusNearButton)
                          ClearCameraLog()

                          .ManualIrisRadio.PerformClick()
                          Assert.True(CameraLogged("G0002050000"))
                          Press(.IrisOpenButton)
                          Assert.True(CameraLogged("G0022050000"))
                          Release(.IrisOpenButton)
                          Press(.IrisCloseButton)
                          Assert.True(CameraLogged("G0012050000"))
                          Release(.IrisCloseButton)

                          .AutoFocusRadio.PerformClick()
                          .AutoIrisRadio.PerformClick()
                          Assert.True(CameraLogged(StopFrame))
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub TheMenuButtonOfTheFv500ShowsTheCameraMenuAtFullSpeed()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.PTZ)
                      Forms.AuxQuickStart.MenuButton.PerformClick()
                      ' Menu: go to preset 85
                      Assert.True(CameraLogged("L55"))
                      Assert.Equal(100, Forms.PTZControls.SpeedTrackBar.Value)
                  End Sub)
    End Sub

    <Fact>
    Public Sub ControlsTheFvProtocolLacksAreDisabled()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Assert.False(Forms.AuxQuickStart.AuxOnButton.Enabled)
                      Assert.False(Forms.AuxQuickStart.AuxOffButton.Enabled)
                      Assert.False(Forms.AuxQuickStart.AuxValueText.Enabled)
                      Assert.False(Forms.AuxQuickStart.MenuButton.Enabled)
                      Assert.True(Forms.AuxQuickStart.WiperCheck.Enabled)

                      Prepare(Fv500, Pages.PTZ)
                      Assert.False(Forms.AuxQuickStart.AuxOnButton.Enabled)
                      Assert.True(Forms.AuxQuickStart.MenuButton.Enabled)
                  End Sub)
    End Sub

End Class

''' <summary>
''' The Presets and Tours page.
''' </summary>
Public Class PresetsToursTests
    Inherits CameraControlTest

    Private Sub OpenPage(ByVal Model As String)
        Prepare(Model, Pages.PTZ)
        Forms.Camset.PresetsAndToursToolStripMenuItem.PerformClick()
        Assert.Equal(CInt(Pages.PresetsAndTours), Forms.Camset.CurrentForm)
    End Sub

    <Fact>
    Public Sub LearnAndGoToPresetStoreAndRecallThePosition()
        OnProgram(Sub()
                      OpenPage(Fv400)
                      With Forms.PresetsTours
                          Dim Learnt As MICPosition = Position()
                          .PresetNumberText.Text = "7"
                          .LearnPresetButton.PerformClick()
                          Assert.True(CameraLogged("M07"))
                          Assert.Equal("", .PresetNumberText.Text)

                          MoveTo(PannedRight(Learnt, -300))
                          .PresetNumberText.Text = "7"
                          .GotoPresetButton.PerformClick()
                          Assert.True(CameraLogged("L07"))
                          Assert.True(WaitFor(Function() Position().PanPos = Learnt.PanPos))
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub ThePresetNumberButtonCountsUpToTheLastPresetAndIsUsedWhenNoNumberIsTyped()
        OnProgram(Sub()
                      OpenPage(Fv400)
                      With Forms.PresetsTours
                          .PresetNumberText.Text = ""
                          .PresetNumberButton.Text = "63"
                          .PresetNumberButton.PerformClick()
                          Assert.Equal("64", .PresetNumberButton.Text)
                          .PresetNumberButton.PerformClick()
                          Assert.Equal("1", .PresetNumberButton.Text)
                          .PresetNumberButton.PerformClick()
                          .LearnPresetButton.PerformClick()
                          Assert.True(CameraLogged("M02"))
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub AProgrammedPresetTourVisitsItsPresetsInTurn()
        OnProgram(Sub()
                      OpenPage(Fv400)
                      With Forms.PresetsTours
                          Dim First As MICPosition = Position()
                          Dim Second As MICPosition = PannedRight(First, 250)
                          .PresetNumberText.Text = "1"
                          .LearnPresetButton.PerformClick()
                          MoveTo(Second)
                          .PresetNumberText.Text = "2"
                          .LearnPresetButton.PerformClick()

                          .PresetTourNumberText.Text = "2"
                          .TourMethod1PresetText.Text = "2"
                          .TourMethod1DwellText.Text = "1"
                          .SetTourButton.PerformClick()
                          ' Tour 2 is chosen with preset 212, then one record: dwell 1, presets 1 and 2
                          Assert.True(CameraLogged("MD4"))
                          Assert.True(CameraLogged("R0001000102000000000000"))

                          .StartTourButton.PerformClick()
                          Try
                              Assert.True(CameraLogged("01086T"))
                              Assert.True(WaitFor(Function() Position().PanPos = First.PanPos, 4))
                              Assert.True(WaitFor(Function() Position().PanPos = Second.PanPos, 4))
                          Finally
                              Forms.Camset.Protocol.StopMic()
                          End Try
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub StartTourRefusesATourNumberThatIsNotANumber()
        OnProgram(Sub()
                      OpenPage(Fv400)
                      With Forms.PresetsTours
                          .PresetTourNumberText.Text = "x"
                          Assert.Equal("Invalid Tour Number", MessageBoxFrom(Sub() .StartTourButton.PerformClick()))
                          .PresetTourNumberText.Text = "1"
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub PatternToursOfTheFv500RecordStopAndPlayOnlyToursOneAndTwo()
        OnProgram(Sub()
                      OpenPage(Fv500)
                      With Forms.PresetsTours
                          .PatternTourNumberText.Text = "2"
                          .StartRecordingTourButton.PerformClick()
                          Assert.True(CameraLogged("L5C"))
                          .StopRecordingTourButton.PerformClick()
                          Assert.True(CameraLogged("L5B"))
                          .PlayTourButton.PerformClick()
                          Assert.True(CameraLogged("L5A"))

                          .PatternTourNumberText.Text = "3"
                          Assert.Equal("Only 2 pattern tours available", MessageBoxFrom(Sub() .StartRecordingTourButton.PerformClick()))
                          .PatternTourNumberText.Text = "1"
                      End With
                  End Sub)
    End Sub

End Class
