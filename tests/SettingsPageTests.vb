Imports System.Data
Imports System.Windows.Forms
Imports Universal_Camset

''' <summary>
''' The settings pages, FV protocol on the serial port. What a page sets reaches the
''' camera's status; the FV 500, whose Get MIC Settings button is on (Default Loader page), reads
''' it back onto the pages.
''' </summary>
Public MustInherit Class SettingsPageTest
    Inherits CameraControlTest

    ''' <summary>
    ''' The pages forget what they show (the program's own clearing of the settings pages), then
    ''' Default Loader > Get MIC Settings fills them from the camera.
    ''' </summary>
    Protected Shared Sub ReadBackMicSettings()
        ' The pages are cleared first so that any value checked after this call can only have been
        ' filled in by the camera's read-back, not left over from what the test itself clicked.
        Forms.Camset.ClearCamsetSettings()
        Forms.Camset.DefaultLoaderToolStripMenuItem.PerformClick()
        Forms.DefaultLoader.GetMicSettings.PerformClick()
        ' The calling test fails unless "]" reaches the camera log after Get MIC Settings is
        ' clicked.
        Assert.True(CameraLogged("]"))
    End Sub

End Class

''' <summary>
''' Settings > General Control.
''' </summary>
Public Class GeneralControlTests
    Inherits SettingsPageTest

    <Fact>
    Public Sub PanReverseTurnsTheCameraTheOtherWay()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      ' Opening General Control from the PTZ page is expected to move the shared
                      ' PTZ controls into the settings page's PTZPanel, which is why the Left
                      ' button can still be pressed here.
                      Forms.Camset.GeneralControlToolStripMenuItem.PerformClick()
                      Assert.True(Forms.SettingsControl.PTZPanel.Controls.Contains(Forms.PTZControls))
                      Forms.SettingsControl.PanReverseOnRadio.PerformClick()
                      Try
                          Assert.True(CameraLogged("MC2"))
                          ' The position is taken after MC2 is seen, so the movement measured
                          ' below is made with pan reverse already on.
                          Dim Before As MICPosition = Position()
                          Press(Forms.PTZControls.LeftButton)
                          Pause(400)
                          Release(Forms.PTZControls.LeftButton)
                          ' Left now pans right
                          Assert.InRange(Leftward(Position(), Before), 40, 600)
                      Finally
                          ' Pan reverse goes back off in Finally, even when an assertion above
                          ' fails, so the camera is not left panning the wrong way.
                          Forms.SettingsControl.PanReverseOffRadio.PerformClick()
                      End Try
                      ' MC3 is checked outside Finally, so it is asserted only when the Try block
                      ' passed.
                      Assert.True(CameraLogged("MC3"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub TiltReverseAndAutoHomeReadBackFromTheFv500()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.GeneralControl)
                      With Forms.SettingsControl
                          .TiltReverseOnRadio.PerformClick()
                          .HomeToTourRadio.PerformClick()
                          ' Each radio click sends its own command at once: MBE for tilt reverse
                          ' on and MCD for home to tour.
                          Assert.True(CameraLogged("MBE"))
                          Assert.True(CameraLogged("MCD"))

                          ReadBackMicSettings()
                          Assert.True(.TiltReverseOnRadio.Checked)
                          Assert.True(.HomeToTourRadio.Checked)
                          ' Pan reverse was not touched in this test, yet its radio is expected to
                          ' be checked after the read-back, so Get MIC Settings must set every
                          ' radio, not just the changed ones.
                          Assert.True(.PanReverseOffRadio.Checked)

                          ' The read-back leaves Default Loader as the active page. A PerformClick
                          ' does nothing on a control that cannot be selected, so General Control
                          ' is brought back before its radios are clicked.
                          Forms.Camset.SwitchActiveForm(Pages.GeneralControl)
                          .TiltReverseOffRadio.PerformClick()
                          ' AutoHomeOffRadio is the alternative to HomeToTourRadio, so this and
                          ' the line above undo both settings made at the start of the test.
                          .AutoHomeOffRadio.PerformClick()
                          ReadBackMicSettings()
                          Assert.True(.TiltReverseOffRadio.Checked)
                          Assert.True(.AutoHomeOffRadio.Checked)
                      End With
                  End Sub)
    End Sub

End Class

''' <summary>
''' Settings > Camera Module and Settings > IR / Lowlight.
''' </summary>
Public Class CameraModuleAndLowlightTests
    Inherits SettingsPageTest

    <Fact>
    Public Sub CameraPowerAndLensRecalibrationReadBackFromTheFv500()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.PTZ)
                      Forms.Camset.CameraModuleToolStripMenuItem.PerformClick()
                      With Forms.SettingsCamera
                          ' Power off is sent as its own command as soon as the radio is clicked,
                          ' before the lens recalibration values are applied.
                          .CameraPowerOffRadio.PerformClick()
                          Assert.True(CameraLogged("r8101040003FF"))
                          .LensRecalInactivityText.Text = "3"
                          .LensRecalPeriodText.Text = "12"
                          .ApplyLensRecalButton.PerformClick()
                          ' The two values go out together, each as two hex digits: inactivity 3
                          ' becomes 03 and period 12 becomes 0C, giving "!030C".
                          Assert.True(CameraLogged("!030C"))

                          ReadBackMicSettings()
                          Assert.True(.CameraPowerOffRadio.Checked)
                          Assert.Equal("3", .LensRecalInactivityText.Text)
                          Assert.Equal("12", .LensRecalPeriodText.Text)

                          ' The page is made active again after the read-back so that the clicks
                          ' below take effect. They set power back on and both recalibration
                          ' values to 0, and nothing is asserted about them.
                          Forms.Camset.SwitchActiveForm(Pages.CameraModule)
                          .CameraPowerOnRadio.PerformClick()
                          .LensRecalInactivityText.Text = "0"
                          .LensRecalPeriodText.Text = "0"
                          .ApplyLensRecalButton.PerformClick()
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub ALensRecalibrationPeriodThatIsNotAByteIsRefused()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.CameraModule)
                      Forms.SettingsCamera.LensRecalInactivityText.Text = "3"
                      Forms.SettingsCamera.LensRecalPeriodText.Text = "x"
                      ' "x" is not a number. In the next step, 300 is a number but above 255. Both
                      ' give the same message.
                      Assert.Equal("Recal Period not set or invalid", MessageBoxFrom(Sub() Forms.SettingsCamera.ApplyLensRecalButton.PerformClick()))
                      Forms.SettingsCamera.LensRecalPeriodText.Text = "300"
                      Assert.Equal("Recal Period not set or invalid", MessageBoxFrom(Sub() Forms.SettingsCamera.ApplyLensRecalButton.PerformClick()))
                      ' A valid value is left in the box, so later tests that use this page do not
                      ' start from a refused period.
                      Forms.SettingsCamera.LensRecalPeriodText.Text = "0"
                  End Sub)
    End Sub

    <Fact>
    Public Sub AutoLowlightSwitchesAutoIrOffAndTheShutterReadsBackFromTheFv500()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.PTZ)
                      Forms.Camset.IRLowlightSettingsToolStripMenuItem.PerformClick()
                      With Forms.SettingsIRLowlight
                          .AutoIROnRadio.PerformClick()
                          Assert.True(CameraLogged("MC4"))
                          .AutoLowlightOnRadio.PerformClick()
                          Assert.True(CameraLogged("MEE"))
                          ' Turning auto lowlight on is expected to send MC5 as well as MEE and to
                          ' uncheck auto IR. MC4 was logged for auto IR on, so switching auto
                          ' lowlight on also switches auto IR off.
                          Assert.True(CameraLogged("MC5"))
                          Assert.True(.AutoIROffRadio.Checked)
                          ' "25 FPS" is shutter 5
                          .MinShutterList.SelectedItem = "25 FPS"
                          ' Choosing the list item sends the shutter at once, with no button
                          ' click: shutter 5 appears as the last two digits, 05.
                          Assert.True(CameraLogged("-0105"))

                          ReadBackMicSettings()
                          Assert.True(.AutoLowlightOnRadio.Checked)
                          Assert.True(.AutoIROffRadio.Checked)
                          Assert.Equal("25 FPS", .MinShutterList.SelectedItem)

                          ' The page is switched back from Default Loader before auto lowlight is
                          ' turned off and the shutter is set to "3 FPS". No assertion follows.
                          Forms.Camset.SwitchActiveForm(Pages.IRLowlight)
                          .AutoLowlightOffRadio.PerformClick()
                          .MinShutterList.SelectedItem = "3 FPS"
                      End With
                  End Sub)
    End Sub

End Class

''' <summary>
''' Settings > Alarm.
''' </summary>
Public Class AlarmTests
    Inherits SettingsPageTest

    <Fact>
    Public Sub AutoAlarmAndRelaySettingsReadBackFromTheFv500()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.PTZ)
                      Forms.Camset.AlarmToolStripMenuItem.PerformClick()
                      With Forms.SettingsAlarm
                          .AutoAlarmOnRadio.PerformClick()
                          Assert.True(CameraLogged("MEC"))
                          ' Setting Checked directly sends nothing. The relay settings only go to
                          ' the camera when Set Alarm Relays is clicked, and then as one combined
                          ' command.
                          .Relay1NormOpenRadio.Checked = True
                          .Relay2NormClosedRadio.Checked = True
                          .Relay1Alarms1to8Radio.Checked = True
                          .Relay2Alarms5to8Radio.Checked = True
                          .ReArm60Radio.Checked = True
                          .SetAlarmRelaysButton.PerformClick()
                          ' 1 relay 1 normally open + 8 relay 2 on alarms 5 to 8 + 48 re-arm 60 s
                          Assert.True(CameraLogged("u39"))

                          ReadBackMicSettings()
                          Assert.True(.AutoAlarmOnRadio.Checked)
                          Assert.True(.Relay1NormOpenRadio.Checked)
                          Assert.True(.Relay2NormClosedRadio.Checked)
                          Assert.True(.Relay1Alarms1to8Radio.Checked)
                          Assert.True(.Relay2Alarms5to8Radio.Checked)
                          Assert.True(.ReArm60Radio.Checked)

                          ' The relay choices below are sent by the Set button, and auto alarm is
                          ' turned off, without being read back.
                          Forms.Camset.SwitchActiveForm(Pages.Alarm)
                          .AutoAlarmOffRadio.PerformClick()
                          .Relay1NormClosedRadio.Checked = True
                          .Relay2Alarms1to8Radio.Checked = True
                          .ReArm1Radio.Checked = True
                          .SetAlarmRelaysButton.PerformClick()
                      End With
                  End Sub)
    End Sub

End Class

''' <summary>
''' Settings > Privacy: the FV 500's privacy zones to and from a file.
''' </summary>
Public Class PrivacyZoneTests
    Inherits SettingsPageTest

    ''' <summary>
    ''' A privacy zone file as the page writes it: the zone count, then one row a zone.
    ''' </summary>
    Private Function ZoneFile(ByVal ParamArray Zones()() As String) As String
        ' Each call writes to the same test file name, so a second call overwrites the file from
        ' the first.
        Dim File As String = TestFile("zones.xml")
        Dim Data As New DataSet()
        Dim Zone() As String

        ' "Zone Info" has a single column and a single row holding the zone count as text. With no
        ' zones passed, the count is "0" and no record rows follow.
        Data.Tables.Add("Zone Info").Columns.Add("Zone Count")
        Data.Tables("Zone Info").Rows.Add(CStr(Zones.Length))
        Data.Tables.Add("Zone Records")
        ' The order of these nine columns is the order in which each zone's strings are placed.
        For Each Name As String In New String() {"Zone", "Pan Pos", "Tilt Pos", "Zoom Pos", "Cursor X", "Cursor Y", "Mode", "Mask", "XX"}
            Data.Tables("Zone Records").Columns.Add(Name)
        Next
        For Each Zone In Zones
            ' A String() passes as the Object() ParamArray through array covariance, so each
            ' string fills one column in order. An array longer than the nine columns makes
            ' Rows.Add throw.
            Data.Tables("Zone Records").Rows.Add(Zone)
        Next
        Data.WriteXml(File)

        Return File
    End Function

    <Fact>
    Public Sub ZonesUploadedFromAFileGoToTheCameraAndDownloadToAFile()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.PTZ)
                      Forms.Camset.PrivacyToolStripMenuItem.PerformClick()
                      ' The fields of each zone follow the nine columns written by ZoneFile: zone,
                      ' pan, tilt, zoom, cursor X, cursor Y, mode, mask, XX.
                      Dim Upload As String = ZoneFile(New String() {"0", "100", "200", "300", "4", "5", "1", "2", "0"},
                                                      New String() {"1", "1100", "1200", "1300", "14", "15", "1", "3", "0"})
                      Dim Download As String = TestFile("zones-back.xml")
                      Try
                          ChooseFileIn(Upload, Sub() Forms.SettingsPrivacy.PrivacyUploadMaskDataButton.PerformClick())
                          ' All zones erased first, then one record a zone
                          Assert.True(CameraLogged("F020D00"))
                          ' Each field goes out as four hex digits: pan 100 becomes 0064, tilt 200
                          ' becomes 00C8, zoom 300 becomes 012C, and cursor 4 becomes 0004.
                          Assert.True(CameraLogged("J02" & "0064" & "00C8" & "012C" & "0004" & "0005" & "0001" & "0002" & "0000"))
                          ' The same encoding for the second zone: 1100 becomes 044C, 1200 becomes
                          ' 04B0, 1300 becomes 0514, and 14 and 15 become 000E and 000F.
                          Assert.True(CameraLogged("J02" & "044C" & "04B0" & "0514" & "000E" & "000F" & "0001" & "0003" & "0000"))

                          ChooseFileIn(Download, Sub() Forms.SettingsPrivacy.PrivacyDownloadMaskDataButton.PerformClick())
                          Dim Back As New DataSet()
                          ' ReadXml here is given no schema, so every column is read as a string.
                          ' This is why the count and the positions below are compared with
                          ' strings.
                          Back.ReadXml(Download)
                          Assert.Equal("2", Back.Tables("Zone Info").Rows(0)("Zone Count"))
                          Assert.Equal(2, Back.Tables("Zone Records").Rows.Count)
                          ' Row 1 is the second zone, so its decimal values must match what was
                          ' uploaded, after going to the camera in hex and coming back.
                          With Back.Tables("Zone Records").Rows(1)
                              Assert.Equal("1100", .Item("Pan Pos"))
                              Assert.Equal("1200", .Item("Tilt Pos"))
                              Assert.Equal("1300", .Item("Zoom Pos"))
                              Assert.Equal("14", .Item("Cursor X"))
                              Assert.Equal("3", .Item("Mask"))
                          End With
                      Finally
                          ' The camera's zones are erased and both files deleted in Finally, so a
                          ' failed assertion leaves neither zones on the camera nor files behind.
                          Forms.SettingsPrivacy.Privacy4EraseAllMasksButton.PerformClick()
                          IO.File.Delete(Upload)
                          IO.File.Delete(Download)
                      End Try
                  End Sub)
    End Sub

    <Fact>
    Public Sub DownloadSaysSoWhenTheCameraHasNoZones()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.Privacy)
                      ' Erasing first guarantees the camera has no zones, whatever earlier tests
                      ' left on it.
                      Forms.SettingsPrivacy.Privacy4EraseAllMasksButton.PerformClick()
                      Assert.True(CameraLogged("F020D00"))
                      Assert.Equal("There are no Privacy Zones to download", MessageBoxFrom(Sub() Forms.SettingsPrivacy.PrivacyDownloadMaskDataButton.PerformClick()))
                      ' The button stays enabled after the refusal, so the page can still be used.
                      Assert.True(Forms.SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled)
                  End Sub)
    End Sub

End Class

''' <summary>
''' Settings > Captions and Settings > Thermal.
''' </summary>
Public Class CaptionsAndThermalTests
    Inherits SettingsPageTest

    <Fact>
    Public Sub TheDefaultCaptionGoesOutInTheCamerasCharacterCodesAndAPresetAbove255IsRefused()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.PTZ)
                      Forms.Camset.CaptionsToolStripMenuItem.PerformClick()
                      With Forms.SettingsCaptions
                          .CaptionText.Text = "AB1"
                          .CaptionLocationTopMiddleRadio.Checked = True
                          .SetDefaultCapButton.PerformClick()
                          ' Caption 255, top row from column 10, white; A B 1, then blanks to 21 characters
                          Assert.True(CameraLogged("yFF000A00" & "00011E" & String.Concat(Enumerable.Repeat("1B", 18))))
                          .ToggleCaptionsButton.PerformClick()
                          ' The toggle sends its own command, q20.
                          Assert.True(CameraLogged("q20"))
                          .PresetCaptionNoText.Text = "300"
                          ' Preset 300 is refused before anything is sent. The box is then set
                          ' back to 1 so that a valid number is left on the page.
                          Assert.Equal("Invalid Preset Number", MessageBoxFrom(Sub() .SetPresetCapButton.PerformClick()))
                          .PresetCaptionNoText.Text = "1"
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub ThermalContrastIsSentByTheFv412AndAValueOutOfRangeIsRefused()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.Thermal)
                      ' With an FV 400 selected, the contrast button starts disabled.
                      Assert.False(Forms.SettingsThermal.ThermalContrastButton.Enabled)

                      ' Only the 412 models have the thermal camera.
                      Prepare("412", Pages.PTZ)
                      Forms.Camset.ThermalToolStripMenuItem.PerformClick()
                      With Forms.SettingsThermal
                          .ThermalContrastText.Text = "100"
                          .ThermalContrastButton.PerformClick()
                          ' Contrast 100 goes out as two hex digits, 64, after "+14" and "00".
                          Assert.True(CameraLogged("+140064"))
                          .ThermalContrastText.Text = "256"
                          ' The two refusals give different messages: 256 is over the byte range,
                          ' while -5 is refused as not valid.
                          Assert.Equal("Contrast value too large", MessageBoxFrom(Sub() .ThermalContrastButton.PerformClick()))
                          .ThermalContrastText.Text = "-5"
                          Assert.Equal("Contrast value not valid", MessageBoxFrom(Sub() .ThermalContrastButton.PerformClick()))

                          ' The default loader leaves out a contrast the page refuses.
                          .ThermalContrastText.Text = "256"
                          Forms.Camset.SwitchActiveForm(Pages.DefaultLoader)
                          ' The log is cleared because the "+140064" sent earlier also contains
                          ' "+1400" and would make the check below fail. Afterwards, only a
                          ' contrast sent by the loader could match.
                          ClearCameraLog()
                          Forms.DefaultLoader.SetCurrentSettingsToMicButton.PerformClick()
                          Assert.False(CameraLogged("+1400"))
                          ' A valid contrast is left in the box once the loader has been checked.
                          .ThermalContrastText.Text = "128"
                      End With
                  End Sub)
    End Sub

End Class

''' <summary>
''' Settings > Sony Set: a preset's command table to and from the MIC and a file.
''' </summary>
Public Class SonySetTests
    Inherits SettingsPageTest

    ' Slot commands of Sony preset 2 (index 01): slot 1 camera power off, slot 2 zoom to 4660
    ' (1234 hex, one digit a byte), both padded with FF, then the frame's closing FF.
    Private ReadOnly PowerOff As String = "C0100" & "0003" & New String("F"c, 10)
    ''' <summary>
    ''' After the prefix, both slot strings carry 14 hex characters: PowerOff has 4 data digits plus
    ''' 10 F, and ZoomSet has 10 data digits plus 4 F. Slot 1 and slot 2 differ only in the last
    ''' pair of the prefix, 00 and 01.
    ''' </summary>
    Private ReadOnly ZoomSet As String = "C0101" & "4701020304" & New String("F"c, 4)

    ''' <summary>
    ''' The table is cleared before preset 2 is chosen, so slots from earlier runs cannot show up in
    ''' the commands or the read-back.
    ''' </summary>
    Private Sub ShowTable()
        Prepare(Fv400, Pages.PTZ)
        Forms.Camset.SonySetToolStripMenuItem.PerformClick()
        With Forms.SettingsSonySet
            .ClearSonySetTableButton.PerformClick()
            .SonySetPresetNumberList.SelectedItem = "2"
        End With
    End Sub

    ''' <summary>
    ''' Only slots 1 and 2 are filled, so slot 3 stays at its cleared value.
    ''' </summary>
    Private Sub FillTable()
        With Forms.SettingsSonySet
            .SonySetCommand1List.SelectedItem = "Camera Power"
            .SonySetOption1List.SelectedItem = "Off"
            .SonySetCommand2List.SelectedItem = "Zoom Set"
            .SonySetValue2Text.Text = "4660"
        End With
    End Sub

    ''' <summary>
    ''' Slot 3 reading "End" shows that the table read back ends after the two filled slots.
    ''' </summary>
    Private Sub AssertTableFilled()
        With Forms.SettingsSonySet
            Assert.Equal("Camera Power", .SonySetCommand1List.SelectedItem)
            Assert.Equal("Off", .SonySetOption1List.SelectedItem)
            Assert.Equal("Zoom Set", .SonySetCommand2List.SelectedItem)
            Assert.Equal("4660", .SonySetValue2Text.Text)
            Assert.Equal("End", .SonySetCommand3List.SelectedItem)
        End With
    End Sub

    <Fact>
    Public Sub APresetTableSetInTheMicReadsBack()
        OnProgram(Sub()
                      ShowTable()
                      FillTable()
                      ' Set sends one command per filled slot, each starting with the preset's
                      ' index and the slot.
                      Forms.SettingsSonySet.SetSonySetToMicButton.PerformClick()
                      Assert.True(CameraLogged(PowerOff))
                      Assert.True(CameraLogged(ZoomSet))

                      ' The table is cleared before Get, so the values checked by
                      ' AssertTableFilled can only come from the MIC.
                      Forms.SettingsSonySet.ClearSonySetTableButton.PerformClick()
                      Forms.SettingsSonySet.GetSonySetFromMicButton.PerformClick()
                      AssertTableFilled()
                  End Sub)
    End Sub

    <Fact>
    Public Sub TheMicsTablesSaveToAFileAndLoadBackIntoTheMic()
        OnProgram(Sub()
                      Dim File As String = TestFile("sonyset.xml")
                      ShowTable()
                      FillTable()
                      Forms.SettingsSonySet.SetSonySetToMicButton.PerformClick()
                      Try
                          ChooseFileIn(File, Sub() Forms.SettingsSonySet.SaveSonySetFileButton.PerformClick())
                          Dim Saved As New DataSet()
                          Saved.ReadXml(File)
                          ' The saved file holds one table per preset, here "Preset2", with one
                          ' row per slot. Row 0's command name and row 1's value match what
                          ' FillTable chose.
                          Assert.Equal("Camera Power", Saved.Tables("Preset2").Rows(0)("CommandString"))
                          Assert.Equal("4660", Saved.Tables("Preset2").Rows(1)("OptionValue"))

                          ' The MIC's slot changes, then the file puts it back.
                          Forms.SettingsSonySet.SonySetCommand1List.SelectedItem = "Backlight"
                          Forms.SettingsSonySet.SetSonySetToMicButton.PerformClick()
                          ' The log is cleared after the changed slot is set, so the PowerOff
                          ' found next must have been sent by loading the file.
                          ClearCameraLog()
                          ChooseFileIn(File, Sub() Forms.SettingsSonySet.LoadSonySetFileButton.PerformClick())
                          Assert.True(CameraLogged(PowerOff))

                          Forms.SettingsSonySet.ClearSonySetTableButton.PerformClick()
                          Forms.SettingsSonySet.GetSonySetFromMicButton.PerformClick()
                          AssertTableFilled()
                      Finally
                          ' The file is deleted in Finally, so it is removed even when an
                          ' assertion fails.
                          IO.File.Delete(File)
                      End Try
                  End Sub)
    End Sub

End Class

''' <summary>
''' Settings > Serial Number (opened directly; setting it needs advanced access).
''' </summary>
Public Class SerialNumberTests
    Inherits SettingsPageTest

    <Fact>
    Public Sub TheFv500ReadsTheSerialNumberAndSettingItStaysHiddenWithoutAccess()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.UnitSerialNumber)
                      With Forms.SettingsSerialNumber
                          ' The box is blanked first, so the number checked afterwards must come
                          ' from the read.
                          .SerialNoText.Text = ""
                          .ReadSerialNoButton.PerformClick()
                          Assert.True(CameraLogged("[01"))
                          Assert.Equal("1234567890123456789", .SerialNoText.Text)
                          ' The read works without advanced access, but the button that sets the
                          ' number stays hidden.
                          Assert.False(.ApplySerialNoButton.Visible)
                      End With
                  End Sub)
    End Sub

    <Fact>
    Public Sub ReadingNeedsTwoWayLinkAndTheFv400CannotReadIt()
        OnProgram(Sub()
                      Prepare(Fv500, Pages.UnitSerialNumber)
                      ' Two-wire is set to make the read refuse. Four-wire is put back in Finally
                      ' so that later tests keep a two-way link.
                      Forms.CamsetSettings.TwoWire.Checked = True
                      Try
                          Assert.Equal("Only works with 2 way communications", MessageBoxFrom(Sub() Forms.SettingsSerialNumber.ReadSerialNoButton.PerformClick()))
                      Finally
                          Forms.CamsetSettings.FourWire.Checked = True
                      End Try

                      Prepare(Fv400, Pages.UnitSerialNumber)
                      ' On an FV 400 the read button is disabled, so no message or command is
                      ' possible.
                      Assert.False(Forms.SettingsSerialNumber.ReadSerialNoButton.Enabled)
                  End Sub)
    End Sub

End Class

''' <summary>
''' Settings > Brushed Motor Parameters, an advanced page (opened directly).
''' </summary>
Public Class BrushedMotorTests
    Inherits SettingsPageTest

    <Fact>
    Public Sub SetAndDefaultSendTheParametersAndTheMenuNeedsAccess()
        OnProgram(Sub()
                      Prepare(Fv400, Pages.BrushedMotorsPage)
                      ' The page is opened directly here, while the menu item that would open it
                      ' is expected to stay disabled.
                      Assert.False(Forms.Camset.BrushedMotorParametersToolStripMenuItem.Enabled)
                      With Forms.BrushedMotorParams
                          .BrushedParamsMinPresetRadio.Checked = True
                          .BrushedParamsValueText.Text = "7"
                          .BrushedParamsSetButton.PerformClick()
                          ' Parameter 3 (minimum preset speed), value 7
                          Assert.True(CameraLogged(":0307"))

                          ' Default sends the four parameters one by one: parameter 1 is 0,
                          ' parameter 2 is 14 hex (20), parameter 3 is 5, and parameter 4 is 0.
                          .BrushedParamsDefaultButton.PerformClick()
                          Assert.True(CameraLogged(":0100"))
                          Assert.True(CameraLogged(":0214"))
                          Assert.True(CameraLogged(":0305"))
                          Assert.True(CameraLogged(":0400"))

                          .BrushedParamsValueText.Text = "x"
                          ' A value that is not a number is refused with a message. The stall
                          ' radio and a value of 0 are then left on the page.
                          Assert.Equal("Value not valid", MessageBoxFrom(Sub() .BrushedParamsSetButton.PerformClick()))
                          .BrushedParamsStallRadio.Checked = True
                          .BrushedParamsValueText.Text = "0"
                      End With
                  End Sub)
    End Sub

End Class
