Imports System.Reflection
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' Privacy calibration pages (advanced, opened directly): privacy 3 calibration on the
''' 300/400/440, privacy 4 calibration and its guided dialog on the 500, and the privacy direct
''' commands that both pages hold.
''' </summary>
Public Class PrivacyCalibrationTests
    Inherits DialogTestSteps

    ''' <summary>
    ''' A short click on a hold button: pressed, and let go as soon as the page lets the program
    ''' run after its first step.
    ''' </summary>
    Private Shared Sub Nudge(ByVal Button As Button)
        ' One set of mouse arguments serves both events: the left button, one click, at point 5,5
        ' inside the button.
        Dim Press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)

        ' The mouse-up is queued on the program's message loop before the mouse-down is raised,
        ' because the page's mouse-down handler may not return until the button is let go. The
        ' queued mouse-up runs the first time that handler lets the loop run, so the hold lasts
        ' one step.
        Forms.Camset.BeginInvoke(Sub() Raise(Button, "OnMouseUp", Press))
        Raise(Button, "OnMouseDown", Press)
    End Sub

    ''' <summary>
    ''' OnMouseDown and OnMouseUp are protected members of Control, so they are found by reflection
    ''' with NonPublic and Instance and invoked on the button. This raises its MouseDown and MouseUp
    ''' events as a real press would; PerformClick raises only Click.
    ''' </summary>
    Private Shared Sub Raise(ByVal Button As Button, ByVal Handler As String, ByVal Press As MouseEventArgs)
        GetType(Windows.Forms.Control).GetMethod(Handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Button, New Object() {Press})
    End Sub

    ''' <summary>
    ''' The PAL calibration button writes a whole run of registers, then reads back four values into
    ''' the page's labels.
    ''' </summary>
    <Fact>
    Public Sub Privacy3PalCalibrationWritesEveryRegisterThenSaves()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Privacy3Calibration)
                      ClearCameraLog()

                      Forms.Privacy3Calibration.PrivacyBasicCalEighteenPALButton.PerformClick()

                      ' CameraLogged checks only that a line is present, so the count of 48 frames
                      ' with the 010C6A prefix is what shows no write is missing or repeated. The
                      ' full lines pin two particular writes.
                      Assert.True(CameraLogged("6MDE"))
                      Assert.True(CameraLogged("<- 010C6A010A"))
                      Assert.True(CameraLogged("<- 010C6A2FFF"))
                      Assert.True(CameraLogged("6ME0"))
                      Assert.Equal(48, CameraLoggedCount("<- 010C6A"))
                      With Forms.Privacy3Calibration
                          Assert.Equal("FE", .PrivacyZoomAlignHorizLabel.Text)
                          Assert.Equal("0B", .PrivacyZoomAlignVertLabel.Text)
                          Assert.Equal("20", .PrivacyPanSpeedLabel.Text)
                          Assert.Equal("3D", .PrivacyVerticalBendLabel.Text)
                          ' The button is enabled again once the run ends, so the page is not left
                          ' locked.
                          Assert.True(.PrivacyBasicCalEighteenPALButton.Enabled)
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub Privacy3NudgeWrapsFromFFToZero()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Privacy3Calibration)
                      ' Starting at FF, one nudge must give 00: the value wraps within a single
                      ' byte and is not sent as 100.
                      Forms.Privacy3Calibration.PrivacyZoomAlignHorizLabel.Text = "FF"
                      ClearCameraLog()

                      Nudge(Forms.Privacy3Calibration.PrivacyZoomAlignLeftButton)

                      ' The frame carries the prefix 010C6A, then 2A, then the new value 00.
                      Assert.True(CameraLogged("<- 010C6A2A00"))
                      ' Exactly one frame shows that the queued mouse-up ended the hold after its
                      ' first step.
                      Assert.Equal(1, CameraLoggedCount("<- 010C6A"))
                      Assert.Equal("00", Forms.Privacy3Calibration.PrivacyZoomAlignHorizLabel.Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub PrivacyDirectCommandReachesTheCamera()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Privacy3Calibration)
                      ' The two boxes become the last two bytes after 010C6A, so 2A and 7F give
                      ' 010C6A2A7F.
                      Forms.PrivacyDirectCommands.PrivacyCommandByte1Text.Text = "2A"
                      Forms.PrivacyDirectCommands.PrivacyCommandByte2Text.Text = "7F"
                      ClearCameraLog()

                      Forms.PrivacyDirectCommands.PrivacySendCommandButton.PerformClick()

                      Assert.True(CameraLogged("<- 010C6A2A7F"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub PrivacyDirectCommandWithAOneDigitByteIsRefused()
        OnProgram(Sub()
                      UseCamera("300/400/440", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Privacy3Calibration)
                      ' "5" has one digit, and each box must hold two hex digits.
                      Forms.PrivacyDirectCommands.PrivacyCommandByte1Text.Text = "5"
                      Forms.PrivacyDirectCommands.PrivacyCommandByte2Text.Text = "7F"
                      ClearCameraLog()
                      ' The answer is set up before the click, because the message box is modal
                      ' and would otherwise block the click.
                      AnswerNextMessageBox("OK")

                      Forms.PrivacyDirectCommands.PrivacySendCommandButton.PerformClick()

                      ' The refusal shows its message, sends no frame and leaves the send button
                      ' enabled.
                      Assert.Equal("Byte 1 is invalid", ShownMessage)
                      Assert.Equal(0, CameraLoggedCount("<- 010C6A"))
                      Assert.True(Forms.PrivacyDirectCommands.PrivacySendCommandButton.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Privacy4ParameterGoesToTheChosenRegister()
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Privacy4Calibration)
                      With Forms.Privacy4Calibration
                          ' The register number before the colon in the chosen item goes into the
                          ' frame after 01126F03, followed by the two value bytes. Here 0B42, then
                          ' 00 and 30, give 01126F030B420030.
                          .Privacy4ParameterCallibrationSettingCombo.SelectedItem = "0B42 : PS"
                          .Privacy4ParameterCalibrationValueByte1Text.Text = "00"
                          .Privacy4ParameterCalibrationValueByte2Text.Text = "30"
                          ClearCameraLog()

                          .Privacy4ParameterCalibrationButton.PerformClick()
                      End With

                      Assert.True(CameraLogged("<- 01126F030B420030"))

                      ' A byte above FF is refused with a message, and nothing goes out
                      ClearCameraLog()
                      ' "100" is above FF, so it does not fit in one byte.
                      Forms.Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Text = "100"
                      AnswerNextMessageBox("OK")
                      Forms.Privacy4Calibration.Privacy4ParameterCalibrationButton.PerformClick()
                      Assert.Equal("Invalid Command, data should be single bytes per input box represented in HEX", ShownMessage)
                      Assert.False(CameraLogged("<- 01126F03"))
                      ' The box is put back to 00 because the forms are the program's default
                      ' instances, which later tests use again.
                      Forms.Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Text = "00"
                  End Sub)
    End Sub

    ''' <summary>
    ''' Goes through the guided calibration's stages to the end, keeping each stage's title and
    ''' setting the fifth value offered where a stage has values.
    ''' </summary>
    Private Shared Sub Calibrate(ByVal Stages As List(Of String))
        ' Last is read before the click, since the click moves the dialog on and the button's text
        ' then belongs to the next stage.
        Dim Last As Boolean

        With Forms.Privacy4CalibrationForm
            Do
                Stages.Add(.StageLabel.Text)
                ' Only stages that take a value enable the value group; index 4 is the fifth item
                ' offered.
                If .ValueGroupBox.Enabled Then
                    .ValueCombo.SelectedIndex = 4
                    .SetValueButton.PerformClick()
                End If
                Last = (.NextStageButton.Text = "Finish")
                .NextStageButton.PerformClick()
            Loop Until Last
        End With
    End Sub

    <Fact>
    Public Sub Privacy4GuidedCalibrationSetsEachStagesRegister()
        ' Refused and Stages are declared outside OnProgram so the lambda can fill them. Stages is
        ' checked after OnProgram returns.
        Dim Refused As String = Nothing
        Dim Stages As New List(Of String)

        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Privacy4Calibration)
                      ClearCameraLog()
                      ' The dialog, or the message that its file is missing
                      WhenShown(Function() If(IsShown(Forms.Privacy4CalibrationForm), Forms.Privacy4CalibrationForm, ShownMessageBox()), _
                                Sub(Dialog)
                                    ' The handler gets whichever window appeared: the guided
                                    ' dialog, which is driven to its end, or a message box.
                                    If Dialog Is Forms.Privacy4CalibrationForm Then
                                        Calibrate(Stages)
                                    Else
                                        ' A message box's text is kept, and its first button is
                                        ' clicked to close it, so the click below can return.
                                        Refused = MessageText(Dialog)
                                        Dialog.Controls.OfType(Of Button)().First().PerformClick()
                                    End If
                                End Sub)

                      ' WhenShown is registered before this click, because the dialog it opens is
                      ' modal.
                      Forms.Privacy4Calibration.Privacy4CalibrationButton.PerformClick()

                      ' Refused is passed as the assertion message, so a failure shows the text of
                      ' the message box that appeared.
                      Assert.True(Refused Is Nothing, Refused)
                      ' Each stage that took a value writes one frame: 0B42, 0B2E and 0B1E, each
                      ' followed by two value bytes.
                      Assert.True(CameraLogged("<- 01126F030B420030"))
                      Assert.True(CameraLogged("<- 01126F030B2E0020"))
                      Assert.True(CameraLogged("<- 01126F030B1E0010"))
                      ' The page is enabled again once the dialog has closed.
                      Assert.True(Forms.Privacy4Calibration.Enabled)
                  End Sub)
        ' Five titles, ending with the Finished stage, show that Calibrate went through every
        ' stage.
        Assert.Equal({"Stage 1 of 5 : Preparation", "Stage 2 of 5 : Pan speed", "Stage 3 of 5 : Vertical bend", "Stage 4 of 5 : Zoom centre", _
                      "Stage 5 of 5 : Finished"}, Stages)
    End Sub

    <Fact>
    Public Sub Privacy4DirectCommandsReachTheCamera()
        OnProgram(Sub()
                      UseCamera("500", "FV")
                      Forms.Camset.SwitchActiveForm(Pages.Privacy4Calibration)
                      With Forms.PrivacyDirectCommands
                          .Privacy4GeneralCommandByte1Text.Text = "01"
                          .Privacy4GeneralCommandByte2Text.Text = "02"
                          .Privacy4ExtendedCommandByte1Text.Text = "0B"
                          .Privacy4ExtendedCommandByte2Text.Text = "1E"
                          .Privacy4ExtendedCommandByte3Text.Text = "00"
                          .Privacy4ExtendedCommandByte4Text.Text = "08"
                          ClearCameraLog()

                          ' The general command is 010E6F02 plus two bytes; the extended command
                          ' is 01126F03 plus four bytes.
                          .Privacy4GeneralCommandButton.PerformClick()
                          .Privacy4ExtendedCommandButton.PerformClick()
                      End With

                      Assert.True(CameraLogged("<- 010E6F020102"))
                      Assert.True(CameraLogged("<- 01126F030B1E0008"))
                  End Sub)
    End Sub

End Class
