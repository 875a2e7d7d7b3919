' Puts the main form and the other forms it refers to back into a starting state, with no device
' in use. Almost every command button, radio button, check box, list and text field on those forms
' is disabled. Many are also cleared, unchecked or given a fixed default value. Everything runs
' with the shared EnableListChanges flag held False, and the flag is set back to True only as the
' very last step. Two calls run after all the controls are reset: SonySet.ClearSonySetTable and
' then SetAdvancedAccess. Because they come last, anything they change sits on top of the reset
' state rather than being overwritten by it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Camset
    Inherits System.Windows.Forms.Form

    '###############################################################
    'Reset all controls on all forms
    '###############################################################
    Public Sub ResetAllControls()

        ' Held False for the whole method. Many steps below change Checked, Text, Value or
        ' SelectedItem, and in WinForms those setters raise the controls' change events. Any
        ' handler that tests this flag can therefore tell that the change comes from the reset and
        ' not from the user.
        EnableListChanges = False

        'Main form
        CurrentAddress.Enabled = False
        ' SiteText is hidden as well as disabled. Code that brings it back must set Visible again,
        ' not just Enabled.
        SiteText.Visible = False
        SiteText.Enabled = False
        ' The baud rate list is disabled here and emptied a few steps later. Re-enabling it alone
        ' will not give the user anything to pick until its items are added again.
        ConfigureMicCommsButton.Enabled = False
        CamsetBaudRateList.Enabled = False
        ' These four menu items are disabled the same way as the form's buttons. They stay
        ' disabled until other code turns them back on.
        ResetUniversalCamSetToolStripMenuItem.Enabled = False
        ResetMICToolStripMenuItem.Enabled = False
        ShowBootMessageToolStripMenuItem.Enabled = False
        RunSelfDiagnosisToolStripMenuItem.Enabled = False

        ' Items.Clear removes every entry, not just the selection. This differs from the other
        ' lists further down, which keep their items and only drop the selected one.
        CamsetBaudRateList.Items.Clear()
        ' Assigning Nothing to a WinForms Text property leaves the control showing an empty
        ' string, so the boot message area ends up blank.
        BootMessage.Text = Nothing

        'settingscontrol
        With SettingsControl
            ' In this group every control is disabled first and unchecked afterwards. Checked can
            ' still be set, and CheckedChanged still fires, on a disabled radio button, so the
            ' order does not change the final state.
            .SSBottomRightButton.Enabled = False
            .SSTopLeftButton.Enabled = False
            .ClearSoftStopsButton.Enabled = False
            .NDZBottomRightButton.Enabled = False
            .NDZTopLeftButton.Enabled = False
            .ClearNonDwellButton.Enabled = False
            .PanReverseOffRadio.Enabled = False
            .PanReverseOnRadio.Enabled = False
            .TiltReverseOffRadio.Enabled = False
            .TiltReverseOnRadio.Enabled = False
            .ImageFlipOffRadio.Enabled = False
            .ImageFlipOnRadio.Enabled = False
            .WashwipeOffRadio.Enabled = False
            .WashwipeOnRadio.Enabled = False
            .AutoFlipOffRadio.Enabled = False
            .AutoFlipOnRadio.Enabled = False
            .EFlipOffRadio.Enabled = False
            .EFlipOnRadio.Enabled = False
            ' The end-stop, wash-position and home-position learn buttons are all disabled along
            ' with the radio groups. None of the learn actions can be started until something
            ' enables them again.
            .FindEndStopsButton.Enabled = False
            .LearnWashPosButton.Enabled = False
            .AutoHomeOffRadio.Enabled = False
            .HomeToTourRadio.Enabled = False
            .HomeToPatternRadio.Enabled = False
            .HomeToPresetRadio.Enabled = False
            .SetHomeTimeButton.Enabled = False
            ' The home time fields are disabled here, and their text is reset at the end of this
            ' With block.
            .HomeSecondsText.Enabled = False
            .HomeMinutesText.Enabled = False
            .LearnHomePositionButton.Enabled = False

            ' Each On/Off pair is unchecked on both sides. Setting Checked to False never selects
            ' the partner button, so each pair shows no selection until one side is checked again.
            .PanReverseOnRadio.Checked = False
            .PanReverseOffRadio.Checked = False
            .TiltReverseOnRadio.Checked = False
            .TiltReverseOffRadio.Checked = False
            .ImageFlipOnRadio.Checked = False
            .ImageFlipOffRadio.Checked = False
            .WashwipeOnRadio.Checked = False
            .WashwipeOffRadio.Checked = False
            .AutoFlipOnRadio.Checked = False
            .AutoFlipOffRadio.Checked = False
            .EFlipOnRadio.Checked = False
            .EFlipOffRadio.Checked = False
            ' All four auto-home options are cleared, including AutoHomeOffRadio. After the reset,
            ' no home mode appears selected.
            .HomeToPresetRadio.Checked = False
            .HomeToTourRadio.Checked = False
            .HomeToPatternRadio.Checked = False
            .AutoHomeOffRadio.Checked = False
            ' The seconds field gets "0" and the minutes field gets "5". These are only text
            ' values; nothing in this method parses or checks them.
            .HomeSecondsText.Text = "0"
            .HomeMinutesText.Text = "5"
        End With

        'presetstours
        With PresetsTours
            ' PresetTourNumberText is disabled here and again a few lines below. The second
            ' assignment has no further effect.
            .StartTourButton.Enabled = False
            .PresetTourNumberText.Enabled = False
            .TourMethod2DwellText.Enabled = False
            .TourMethod2SpeedText.Enabled = False
            .TourMethod2PresetText.Enabled = False
            .StopRecordingTourButton.Enabled = False
            .AddTourPointButton.Enabled = False
            .StartRecordingTourButton.Enabled = False
            .SetTourButton.Enabled = False
            .TourMethod1DwellText.Enabled = False
            .TourMethod1PresetText.Enabled = False
            .LearnAllPresetsButton.Enabled = False
            .PresetNumberButton.Enabled = False
            .GotoPresetButton.Enabled = False
            .LearnPresetButton.Enabled = False
            .PresetNumberText.Enabled = False
            .PlayTourButton.Enabled = False
            .PatternTourNumberText.Enabled = False
            ' Tour fields get fixed starting text: tour number "1", method-2 dwell "10", speed
            ' "128" and preset "1", and method-1 dwell "10" and preset "5".
            .PresetTourNumberText.Text = "1"
            .TourMethod2DwellText.Text = "10"
            .TourMethod2SpeedText.Text = "128"
            .TourMethod2PresetText.Text = "1"
            .TourMethod1DwellText.Text = "10"
            .TourMethod1PresetText.Text = "5"
            ' The preset number field is left blank, while every other numeric field in this group
            ' gets a starting number.
            .PresetNumberText.Text = Nothing
            .PatternTourNumberText.Text = "1"
        End With

        'Micsettings
        With MicSettings
            ' Only the baud rate list and the new-address field are touched on this form. Its
            ' other controls keep whatever state they had.
            .MicBaudRateList.Enabled = False
            .NewAddress.Text = Nothing
        End With

        'camsetsettings
        With CamsetSettings
            ' Only Enabled changes for these three controls. Their Checked state, if they have
            ' one, is left as it was.
            .TwoWire.Enabled = False
            .HalfDuplex.Enabled = False
            .FourWire.Enabled = False
        End With

        'Auxquickstart
        With AuxQuickStart
            ' Each check box and radio button in this group is disabled before its state is set
            ' below.
            .MenuButton.Enabled = False
            .OnScreenDataCheck.Enabled = False
            .AutoPanCheck.Enabled = False
            .DZCheck.Enabled = False
            .IRCheck.Enabled = False
            .WasherCheck.Enabled = False
            .WiperCheck.Enabled = False
            .PTZScaleCheck.Enabled = False
            .SlowZoomCheck.Enabled = False
            .AutoFocusRadio.Enabled = False
            .FocusFarButton.Enabled = False
            .FocusNearButton.Enabled = False
            .ManualFocusRadio.Enabled = False
            ' IrisControls is disabled on its own line, alongside the individual iris buttons and
            ' radios.
            .IrisControls.Enabled = False
            .IrisCloseButton.Enabled = False
            .IrisOpenButton.Enabled = False
            .ManualIrisRadio.Enabled = False
            .AutoIrisRadio.Enabled = False
            .AuxValueText.Enabled = False
            .AuxOnButton.Enabled = False
            .AuxOffButton.Enabled = False
            ' Every option check box in this group is unchecked. Each change raises CheckedChanged
            ' while EnableListChanges is still False.
            .OnScreenDataCheck.Checked = False
            .AutoPanCheck.Checked = False
            .DZCheck.Checked = False
            .IRCheck.Checked = False
            .WasherCheck.Checked = False
            .WiperCheck.Checked = False
            .PTZScaleCheck.Checked = False
            .SlowZoomCheck.Checked = False
            ' Auto iris and auto focus are checked, not cleared. Under WinForms auto-check,
            ' checking a radio button unchecks any other auto-check radio in the same container.
            ' So if the manual radios share a container with these, auto iris and auto focus
            ' become the shown defaults.
            .AutoIrisRadio.Checked = True
            .AutoFocusRadio.Checked = True
            ' The aux number field starts at "1" instead of being blanked.
            .AuxValueText.Text = "1"
        End With

        'ptzcontrols
        With PTZControls
            ' All the movement buttons, the stop button and the speed track bar are disabled
            ' together.
            .UpButton.Enabled = False
            .ZoomOutButton.Enabled = False
            .ZoomInButton.Enabled = False
            .SpeedTrackBar.Enabled = False
            .StopButton.Enabled = False
            .DownButton.Enabled = False
            .RightButton.Enabled = False
            .LeftButton.Enabled = False
            ' The track bar value and the percentage label are set separately, so they must be
            ' kept in step by hand. Setting a TrackBar Value outside its Minimum..Maximum throws,
            ' so 50 relies on the range configured for this bar.
            .SpeedTrackBar.Value = 50
            .SpeedLabel.Text = "50%"
        End With

        'settingscamera
        With SettingsCamera
            ' The lens recalibration and digital zoom controls are disabled before their values
            ' are reset below.
            .ApplyLensRecalButton.Enabled = False
            .LensRecalPeriodText.Enabled = False
            .LensRecalInactivityText.Enabled = False
            .RecalibrateNowButton.Enabled = False
            .DigitalZoomOffRadio.Enabled = False
            .DigitalZoomOnRadio.Enabled = False
            .CameraPowerOffRadio.Enabled = False
            .CameraPowerOnRadio.Enabled = False
            ' Both camera power radios and both digital zoom radios end up unchecked, so neither
            ' state is shown as current.
            .CameraPowerOnRadio.Checked = False
            .CameraPowerOffRadio.Checked = False
            .DigitalZoomOnRadio.Checked = False
            .DigitalZoomOffRadio.Checked = False
            ' Both recalibration timing fields are reset to the text "0".
            .LensRecalPeriodText.Text = "0"
            .LensRecalInactivityText.Text = "0"
        End With

        'settingsirlowlight
        With SettingsIRLowlight
            ' The IR and lowlight radios and the two lists are disabled. Their states are cleared
            ' below.
            .AutoLowlightOffRadio.Enabled = False
            .AutoLowlightOnRadio.Enabled = False
            .PhotocellIROffRadio.Enabled = False
            .PhotocellIROnRadio.Enabled = False
            .AutoIROffRadio.Enabled = False
            .AutoIROnRadio.Enabled = False
            .MaxGainList.Enabled = False
            .MinShutterList.Enabled = False
            .IRIlluminationOnRadio.Enabled = False
            .IRIlluminationOffRadio.Enabled = False
            .PhotocellIROnRadio.Checked = False
            .PhotocellIROffRadio.Checked = False
            .AutoIROnRadio.Checked = False
            .AutoIROffRadio.Checked = False
            .AutoLowlightOnRadio.Checked = False
            .AutoLowlightOffRadio.Checked = False
            .IRIlluminationOnRadio.Checked = False
            .IRIlluminationOffRadio.Checked = False
            ' Setting SelectedItem to Nothing removes the selection but keeps the list's items.
            ' The gain and shutter lists still offer their choices once they are enabled again.
            .MaxGainList.SelectedItem = Nothing
            .MinShutterList.SelectedItem = Nothing
        End With

        'settingsalarm
        With SettingsAlarm
            ' Every alarm control is disabled first, and the radio states are cleared afterwards
            ' in the same block.
            .AutoAlarmOffRadio.Enabled = False
            .AutoAlarmOnRadio.Enabled = False
            .MultiAlarmOffRadio.Enabled = False
            .MultiAlarmOnRadio.Enabled = False
            .LearnAlarmPosButton.Enabled = False
            ' The twelve MultiAlarmPos controls are disabled in mixed order. Order makes no
            ' difference, because each line only sets Enabled.
            .MultiAlarmPos2.Enabled = False
            .MultiAlarmPos1.Enabled = False
            .MultiAlarmPos3.Enabled = False
            .MultiAlarmPos4.Enabled = False
            .MultiAlarmPos5.Enabled = False
            .MultiAlarmPos6.Enabled = False
            .MultiAlarmPos12.Enabled = False
            .MultiAlarmPos7.Enabled = False
            .MultiAlarmPos11.Enabled = False
            .MultiAlarmPos8.Enabled = False
            .MultiAlarmPos10.Enabled = False
            .MultiAlarmPos9.Enabled = False
            .SetAlarmRelaysButton.Enabled = False
            .ReArm60Radio.Enabled = False
            .ReArm10Radio.Enabled = False
            .ReArm5Radio.Enabled = False
            .ReArm1Radio.Enabled = False
            .Relay2NormClosedRadio.Enabled = False
            .Relay2NormOpenRadio.Enabled = False
            .Relay1NormClosedRadio.Enabled = False
            .Relay1NormOpenRadio.Enabled = False
            .Relay2Alarms1to8Radio.Enabled = False
            .Relay2Alarms5to8Radio.Enabled = False
            .Relay1Alarms1to8Radio.Enabled = False
            .Relay1Alarms1to4Radio.Enabled = False
            ' Every alarm radio is unchecked, including both sides of each On/Off,
            ' normally-open/closed and alarm-range pair. No relay or alarm mode appears selected
            ' after the reset.
            .AutoAlarmOnRadio.Checked = False
            .AutoAlarmOffRadio.Checked = False
            .MultiAlarmOnRadio.Checked = False
            .MultiAlarmOffRadio.Checked = False
            .Relay1NormOpenRadio.Checked = False
            .Relay1NormClosedRadio.Checked = False
            .Relay2NormOpenRadio.Checked = False
            .Relay2NormClosedRadio.Checked = False
            .Relay1Alarms1to4Radio.Checked = False
            .Relay1Alarms1to8Radio.Checked = False
            .Relay2Alarms5to8Radio.Checked = False
            .Relay2Alarms1to8Radio.Checked = False
            ' All four re-arm radios are cleared, so no re-arm time is shown as chosen.
            .ReArm1Radio.Checked = False
            .ReArm5Radio.Checked = False
            .ReArm10Radio.Checked = False
            .ReArm60Radio.Checked = False
        End With

        'defaultloader
        With DefaultLoader
            ' The default-loading and saving buttons are only disabled. This form has no values to
            ' reset in this method.
            .LoadFactoryDefaults.Enabled = False
            .GetMicSettings.Enabled = False
            .SetCurrentSettingsToMicButton.Enabled = False
            .LoadDefaultsFromFileButton.Enabled = False
            .SaveDefaultsButton.Enabled = False
            .SetCurrentSettingsToMultipleMICsButton.Enabled = False
        End With

        'motortestmain
        With MotorTestMain
            ' The motor test start, stop, clear, save and reset buttons are disabled together, so
            ' no test can be started or saved.
            .MotorTestClearButton.Enabled = False
            ' PSULevelLabel is disabled here, and its text is zeroed later together with the other
            ' motor test readouts.
            .PSULevelLabel.Enabled = False
            .MotorTestStopTestButton.Enabled = False
            .MotorTestStartButton.Enabled = False
            .MotorTestSaveData.Enabled = False
            .MotorTestResetMeasurementsButton.Enabled = False
        End With

        'motortestptz
        With MotorTestPTZ
            ' The preset, movement, latch and speed controls of the motor test PTZ form are all
            ' disabled.
            .MotorTestGoPreset2Button.Enabled = False
            .MotorTestGoPreset1Button.Enabled = False
            .LatchPTZCheckbox.Enabled = False
            .MotorTestPreset2Button.Enabled = False
            .MotorTestPreset1Button.Enabled = False
            .MotorTestUpButton.Enabled = False
            .MotorTestSpeedTrackBar.Enabled = False
            .MotorTestStopButton.Enabled = False
            .MotorTestDownButton.Enabled = False
            .MotorTestRightButton.Enabled = False
            .MotorTestLeftButton.Enabled = False
        End With

        'motortestsettings
        With MotorTestSettings
            ' The card-type radios and the trace check boxes are only disabled here. The trace
            ' check boxes keep their Checked state, and the card choice is set again after this
            ' block.
            .MotorTest6EControlCardRadio.Enabled = False
            .MotorTest6ControlCardRadio.Enabled = False
            .MotorTestTracesCheckAverageTiltPWM.Enabled = False
            .MotorTestTracesCheckAveragePanPWM.Enabled = False
            .MotorTestTracesCheckMaxPanPWM.Enabled = False
            .MotorTestTracesCheckMaxTiltPWM.Enabled = False
            .MotorTestTracesCheckMinPanPWM.Enabled = False
            .MotorTestTracesCheckMinTiltPWM.Enabled = False
            .MotorTestTracesCheckPanPosition.Enabled = False
            .MotorTestTracesCheckPanPWM.Enabled = False
            .MotorTestTracesCheckPSULevel.Enabled = False
            .MotorTestTracesCheckTiltPosition.Enabled = False
            .MotorTestTracesCheckTiltPWM.Enabled = False

        End With

        ' Each motor test readout label goes back to the text "0". This happens outside the With
        ' blocks because the labels belong to MotorTestMain, whose block has already closed.
        MotorTestMain.PanPosLabel.Text = "0"
        MotorTestMain.PanPWMLabel.Text = "0"
        MotorTestMain.PanSpeedLabel.Text = "0"
        MotorTestMain.TiltPosLabel.Text = "0"
        MotorTestMain.TiltPWMLabel.Text = "0"
        MotorTestMain.TiltSpeedLabel.Text = "0"
        MotorTestMain.PSULevelLabel.Text = "0"
        MotorTestMain.MotorTestMinTiltPWM.Text = "0"
        MotorTestMain.MotorTestMaxTiltPWM.Text = "0"
        MotorTestMain.MotorTestAverageTiltPWM.Text = "0"
        MotorTestMain.MotorTestMinPanPWM.Text = "0"
        MotorTestMain.MotorTestMaxPanPWM.Text = "0"
        MotorTestMain.MotorTestAveragePanPWM.Text = "0"
        ' Same approach as the PTZ speed bar: value 50 and label "50%" are set separately. 50 must
        ' lie inside this bar's Minimum..Maximum.
        MotorTestPTZ.MotorTestSpeedTrackBar.Value = 50
        MotorTestPTZ.MotorTestSpeedLabel.Text = "50%"
        ' Checking the 6E card radio makes it the shown choice after each reset. Under WinForms
        ' auto-check, that unchecks any other auto-check radio in the same container.
        MotorTestSettings.MotorTest6EControlCardRadio.Checked = True

        'rotationanalyser
        With RotationAnalyser
            ' The auto test mode is checked before both mode radios are disabled. The form
            ' therefore shows auto as the selected mode even though neither option can be changed.
            .TestModeAutoRadio.Checked = True
            .TestModeAutoRadio.Enabled = False
            .TestModeManualRadio.Enabled = False
            .RotationAnalyserStart.Enabled = False
            .RotationAnalyserStop.Enabled = False
        End With

        'settingsprivacy
        With SettingsPrivacy
            ' Every privacy mask, crosshair, orientation, offset, erase and mask transfer control
            ' is disabled in one block.
            .PrivacyMasksOnButton.Enabled = False
            .PrivacySetMaskTypeButton.Enabled = False
            .PrivacyHideMaskStyleButton.Enabled = False
            .PrivacySetCrossHairButton.Enabled = False
            .PrivacyMasksOffButton.Enabled = False
            .PrivacyShowMaskStyleButton.Enabled = False
            .PrivacyMaskWholeButton.Enabled = False
            .PrivacyClearPixelButton.Enabled = False
            .PrivacyClearWholeButton.Enabled = False
            .PrivacySetPixelButton.Enabled = False
            .PrivacyCrosshairOnButton.Enabled = False
            .PrivacyCrosshairOffButton.Enabled = False
            .PrivacyInvertedIRRadioButton.Enabled = False
            .PrivacyInvertedRadioButton.Enabled = False
            .PrivacyCantedRadioButton.Enabled = False
            .PrivacyUprightRadioButton.Enabled = False
            .PrivacySaveButton.Enabled = False
            .Privacy4PanOffsetLeftLSBButton.Enabled = False
            .Privacy4PanOffsetLeftMSBButton.Enabled = False
            .Privacy4PanOffsetRightLSBButton.Enabled = False
            .Privacy4PanOffsetRightMSBButton.Enabled = False
            .Privacy4EraseAllMasksButton.Enabled = False
            .PrivacyDownloadMaskDataButton.Enabled = False
            .PrivacyUploadMaskDataButton.Enabled = False
            ' For the zone copier progress bar, only Enabled is set here; its Value stays as it
            ' was.
            .PrivacyZoneCopierProgressBar.Enabled = False

            ' The two pan offset labels are reset to the two-character text "00".
            .Privacy4PanOffsetLSBLabel.Text = "00"
            .Privacy4PanOffsetMSBLabel.Text = "00"

            ' All four orientation radios are cleared, so no orientation appears selected.
            .PrivacyCantedRadioButton.Checked = False
            .PrivacyUprightRadioButton.Checked = False
            .PrivacyInvertedRadioButton.Checked = False
            .PrivacyInvertedIRRadioButton.Checked = False
        End With
        'privacy3calibration
        With Privacy3Calibration
            ' PrivacyBasicCalEighteenNTSCButton is disabled here and again a few lines below. The
            ' second assignment has no further effect.
            .PrivacyBasicCalEighteenNTSCButton.Enabled = False
            .PrivacyBasicCalEighteenPALButton.Enabled = False
            .PrivacyBasicCalThirtySixNTSCButton.Enabled = False
            .PrivacyBasicCalThirtySixPALButton.Enabled = False
            .PrivacyLegacyBasicCalibrationButton.Enabled = False
            .PrivacyZoomAlignDownButton.Enabled = False
            .PrivacyZoomAlignRightButton.Enabled = False
            .PrivacyZoomAlignLeftButton.Enabled = False
            .PrivacyZoomAlignUpButton.Enabled = False
            .PrivacyBasicCalEighteenNTSCButton.Enabled = False
            .PrivacyVerticalBendLessButton.Enabled = False
            .PrivacyVerticalBendMoreButton.Enabled = False
            .PrivacyPanSpeedFasterButton.Enabled = False
            .PrivacyPanSpeedSlowerButton.Enabled = False
            .PrivacyLoadFactoryDefaultsButton.Enabled = False
            ' The two zoom-align labels are given fixed starting text. This method sets them only;
            ' it does not read or interpret them.
            .PrivacyZoomAlignVertLabel.Text = "20"
            .PrivacyZoomAlignHorizLabel.Text = "F0"
        End With

        'privacy4calibration
        With Privacy4Calibration
            ' The calibration buttons, the step buttons, both value fields and the setting combo
            ' are disabled together.
            .Privacy4CalibrationButton.Enabled = False
            .Privacy4ParameterCalibrationButton.Enabled = False
            .Privacy4ParameterCalibrationDownLargeButton.Enabled = False
            .Privacy4ParameterCalibrationDownSmallButton.Enabled = False
            .Privacy4ParameterCalibrationUpLargeButton.Enabled = False
            .Privacy4ParameterCalibrationUpSmallButton.Enabled = False
            .Privacy4ParameterCalibrationValueByte1Text.Enabled = False
            .Privacy4ParameterCalibrationValueByte2Text.Enabled = False
            ' Only Enabled changes on the combo, so whichever setting it last had selected remains
            ' selected.
            .Privacy4ParameterCallibrationSettingCombo.Enabled = False
            ' Both value fields start again at the two-character text "00".
            .Privacy4ParameterCalibrationValueByte1Text.Text = "00"
            .Privacy4ParameterCalibrationValueByte2Text.Text = "00"
        End With

        'privacydirectcommands
        With PrivacyDirectCommands
            ' The extended, general and plain command inputs and their send buttons are all
            ' disabled.
            .Privacy4ExtendedCommandButton.Enabled = False
            .Privacy4ExtendedCommandByte1Text.Enabled = False
            .Privacy4ExtendedCommandByte2Text.Enabled = False
            .Privacy4ExtendedCommandByte3Text.Enabled = False
            .Privacy4ExtendedCommandByte4Text.Enabled = False
            .Privacy4GeneralCommandButton.Enabled = False
            .Privacy4GeneralCommandByte1Text.Enabled = False
            .Privacy4GeneralCommandByte2Text.Enabled = False
            .PrivacySendCommandButton.Enabled = False
            .PrivacyCommandByte2Text.Enabled = False
            .PrivacyCommandByte1Text.Enabled = False

            ' Every command byte field is reset to "00", so no bytes typed before the reset remain
            ' on screen.
            .Privacy4ExtendedCommandByte1Text.Text = "00"
            .Privacy4ExtendedCommandByte2Text.Text = "00"
            .Privacy4ExtendedCommandByte3Text.Text = "00"
            .Privacy4ExtendedCommandByte4Text.Text = "00"

            .Privacy4GeneralCommandByte1Text.Text = "00"
            .Privacy4GeneralCommandByte2Text.Text = "00"

            .PrivacyCommandByte2Text.Text = "00"
            .PrivacyCommandByte1Text.Text = "00"

        End With

        'settingscaptions
        With SettingsCaptions
            ' All caption, sector, colour and location controls are disabled before their defaults
            ' are applied below.
            .ToggleCaptionModeButton.Enabled = False
            .SetPresetCapButton.Enabled = False
            .PresetCaptionNoText.Enabled = False
            .SetAllPresetCapButton.Enabled = False
            .ClearAllPresetCapButton.Enabled = False
            .SetSectorInfoButton.Enabled = False
            .SectorEndText.Enabled = False
            .SectorStartText.Enabled = False
            .SectorNoText.Enabled = False
            .SectorCaptionsBasicSetup.Enabled = False
            .ToggleCaptionsButton.Enabled = False
            .SetDefaultCapButton.Enabled = False
            .CaptionColourBlueRadio.Enabled = False
            .CaptionColourGreenRadio.Enabled = False
            .CaptionColourCyanRadio.Enabled = False
            .CaptionColourRedRadio.Enabled = False
            .CaptionColourPurpleRadio.Enabled = False
            .CaptionColourYellowRadio.Enabled = False
            .CaptionColourWhiteRadio.Enabled = False
            .CaptionLocationBottomRightRadio.Enabled = False
            .CaptionLocationBottomMiddleRadio.Enabled = False
            .CaptionLocationBottomLeftRadio.Enabled = False
            .CaptionLocationCentreRightRadio.Enabled = False
            .CaptionLocationCentreMiddleRadio.Enabled = False
            .CaptionLocationCentreLeftRadio.Enabled = False
            .CaptionLocationTopRightRadio.Enabled = False
            .CaptionLocationTopMiddleRadio.Enabled = False
            .CaptionLocationTopLeftRadio.Enabled = False
            .CaptionText.Enabled = False
            ' White colour and top-left location are checked rather than left empty. Under
            ' WinForms auto-check, this clears any other auto-check radio in the same container,
            ' leaving one colour and one location shown.
            .CaptionColourWhiteRadio.Checked = True
            .CaptionLocationTopLeftRadio.Checked = True
            ' The preset caption number and sector number start at "1", and sector start and end
            ' at "0".
            .PresetCaptionNoText.Text = "1"
            .SectorEndText.Text = "0"
            .SectorStartText.Text = "0"
            .SectorNoText.Text = "1"
            ' The caption text field is left blank.
            .CaptionText.Text = Nothing
        End With

        'commstesting
        With CommsTesting
            ' The test buttons, test type radios, repetition field and both result boxes are
            ' disabled.
            .CancelCommsTestButton.Enabled = False
            .CommsTestResults2Text.Enabled = False
            .DetectAllMicsButton.Enabled = False
            .CommsTestResultsText.Enabled = False
            .CommsTestButton.Enabled = False
            .AlarmCommsTestRadio.Enabled = False
            .CamCommsTestRadio.Enabled = False
            .MicCommsTestRadio.Enabled = False
            .CommsTestRepsText.Enabled = False
            ' Both result boxes are emptied, and the repetition count goes back to "100".
            .CommsTestResultsText.Text = Nothing
            .CommsTestResults2Text.Text = Nothing
            .CommsTestRepsText.Text = "100"
        End With

        'datamonitor
        With DataMonitor
            ' The display and logging options are disabled here. Only LogCommsCheck has its
            ' Checked state changed, just after this block; the other check boxes keep theirs.
            .TimeStampCheck.Enabled = False
            .DisplayASCIICheck.Enabled = False
            .CommsTimeCheck.Enabled = False
            .ClearCommsButton.Enabled = False
            .SaveCommsButton.Enabled = False
            .LogCommsCheck.Enabled = False
            .LineBreakAfterCharacterText.Enabled = False
            .LineBreakBeforeCharacterText.Enabled = False
        End With

        'directcommand
        DirectCommand.DirectCommandtext.Text = Nothing
        ' The monitor text is emptied and logging is switched off. Nothing logged before the reset
        ' stays visible, and logging does not carry on by default.
        DataMonitor.CommsText.Text = Nothing
        DataMonitor.LogCommsCheck.Checked = False
        ' The direct command field and its send button are disabled, after the field's text has
        ' already been cleared.
        DirectCommand.SendDirectCommandButton.Enabled = False
        DirectCommand.DirectCommandtext.Enabled = False

        'temperaturetimers
        With TemperatureTimers
            ' Every statistics field, temperature and humidity label, and the fetch and clear
            ' buttons are disabled here. Their text is reset below.
            .ClearStatsButton.Enabled = False
            .IRS.Enabled = False
            .IRM.Enabled = False
            .IRH.Enabled = False
            .IRD.Enabled = False
            .IRW.Enabled = False
            .WipingS.Enabled = False
            .StationaryS.Enabled = False
            .WipingM.Enabled = False
            .WipingH.Enabled = False
            .StationaryM.Enabled = False
            .StationaryH.Enabled = False
            .WipingD.Enabled = False
            .WipingW.Enabled = False
            .StationaryD.Enabled = False
            .StationaryW.Enabled = False
            .TiltingS.Enabled = False
            .PanningS.Enabled = False
            .TiltingM.Enabled = False
            .TiltingH.Enabled = False
            .PanningM.Enabled = False
            .PanningH.Enabled = False
            .TiltingD.Enabled = False
            .TiltingW.Enabled = False
            .PanningD.Enabled = False
            .PanningW.Enabled = False
            .OnTourS.Enabled = False
            .SinceBuiltS.Enabled = False
            .OnTourM.Enabled = False
            .OnTourH.Enabled = False
            .SinceBuiltM.Enabled = False
            .SinceBuiltH.Enabled = False
            .OnTourD.Enabled = False
            .OnTourW.Enabled = False
            .SinceBuiltD.Enabled = False
            .SinceBuiltW.Enabled = False
            .GetTimersButton.Enabled = False
            ' The temperature and humidity labels are disabled as well as the fields and buttons.
            .MaxHumidityLabel.Enabled = False
            .MinHumidityLabel.Enabled = False
            .CurrentHumidityLabel.Enabled = False
            .MaxTempLabel.Enabled = False
            .MinTempLabel.Enabled = False
            .CurrentTempLabel.Enabled = False
            .GetTemperatureButton.Enabled = False

            ' Each timer field goes back to the two-character text "00".
            .IRS.Text = "00"
            .IRM.Text = "00"
            .IRH.Text = "00"
            .IRD.Text = "00"
            .IRW.Text = "00"
            .WipingS.Text = "00"
            .StationaryS.Text = "00"
            .WipingM.Text = "00"
            .WipingH.Text = "00"
            .StationaryM.Text = "00"
            .StationaryH.Text = "00"
            .WipingD.Text = "00"
            .WipingW.Text = "00"
            .StationaryD.Text = "00"
            .StationaryW.Text = "00"
            .TiltingS.Text = "00"
            .PanningS.Text = "00"
            .TiltingM.Text = "00"
            .TiltingH.Text = "00"
            .PanningM.Text = "00"
            .PanningH.Text = "00"
            .TiltingD.Text = "00"
            .TiltingW.Text = "00"
            .PanningD.Text = "00"
            .PanningW.Text = "00"
            .OnTourS.Text = "00"
            .SinceBuiltS.Text = "00"
            .OnTourM.Text = "00"
            .OnTourH.Text = "00"
            .SinceBuiltM.Text = "00"
            .SinceBuiltH.Text = "00"
            .OnTourD.Text = "00"
            .OnTourW.Text = "00"
            .SinceBuiltD.Text = "00"
            .SinceBuiltW.Text = "00"
            ' The temperature and humidity labels use "0", not the "00" used for the timer fields.
            .MaxHumidityLabel.Text = "0"
            .MinHumidityLabel.Text = "0"
            .CurrentHumidityLabel.Text = "0"
            .MaxTempLabel.Text = "0"
            .MinTempLabel.Text = "0"
            .CurrentTempLabel.Text = "0"
        End With

        'settingsserialnumber
        With SettingsSerialNumber
            ' Both serial number buttons and the field are disabled, and the field is emptied.
            .ReadSerialNoButton.Enabled = False
            .ApplySerialNoButton.Enabled = False
            .SerialNoText.Enabled = False
            ' The apply button is hidden as well as disabled. Enabling it later has no visible
            ' effect unless Visible is also set to True.
            .ApplySerialNoButton.Visible = False
            .SerialNoText.Text = Nothing
        End With

        'eepromcopier
        With EEPROMCopier
            ' Upload and download are disabled, and the progress bar is set back to 0.
            .UploadEEPROMButton.Enabled = False
            .DownloadEEPROMButton.Enabled = False
            ' A ProgressBar Value outside Minimum..Maximum throws. A value of 0 therefore relies
            ' on this bar's Minimum being 0 or lower.
            .EEPROMCopierProgress.Value = 0
        End With

        'remappelcoaux
        With ReMapPelcoAux
            ' Both lists and both buttons are disabled, and both lists then lose their selection.
            .ReMapAuxDefaultButton.Enabled = False
            .ReMapAuxSetButton.Enabled = False
            .ReMapAuxFunctionList.Enabled = False
            .ReMapAuxNumberList.Enabled = False
            ' Setting SelectedItem to Nothing clears the current choice but keeps each list's
            ' items for later use.
            .ReMapAuxFunctionList.SelectedItem = Nothing
            .ReMapAuxNumberList.SelectedItem = Nothing
        End With

        'brushedparams
        With BrushedMotorParams
            ' All four parameter radios, the value field and both buttons are disabled.
            .BrushedParamsStallRadio.Enabled = False
            .BrushedParamsMinPresetRadio.Enabled = False
            .BrushedParamsMinManualRadio.Enabled = False
            .BrushedParamsMaxSpeedRadio.Enabled = False
            .BrushedParamsSetButton.Enabled = False
            .BrushedParamsValueText.Enabled = False
            .BrushedParamsDefaultButton.Enabled = False
            ' The stall option is checked and the value field reset to "0", so the form reopens on
            ' the same parameter each time. Under WinForms auto-check, the other auto-check radios
            ' in the same container are cleared.
            .BrushedParamsStallRadio.Checked = True
            .BrushedParamsValueText.Text = "0"
        End With

        'thermalsettings
        With SettingsThermal
            ' Every thermal control is disabled before the text defaults and radio clearing below.
            .ThermalBrightnessButton.Enabled = False
            .ThermalBrightnessText.Enabled = False
            .ThermalContrastButton.Enabled = False
            .ThermalContrastText.Enabled = False
            .ThermalAGCLogarithmicRadio.Enabled = False
            .ThermalAGCLinearRadio.Enabled = False
            .ThermalAGCManualRadio.Enabled = False
            .ThermalAGCAutoBrightRadio.Enabled = False
            .ThermalAGCOnceBrightRadio.Enabled = False
            .ThermalAGCHistogramRadio.Enabled = False
            .ThermalColourIceFireRadio.Enabled = False
            .ThermalColourColour2Radio.Enabled = False
            .ThermalColourColour1Radio.Enabled = False
            .ThermalColourSepiaRadio.Enabled = False
            .ThermalColourIronBow2Radio.Enabled = False
            .ThermalColourIronBow1Radio.Enabled = False
            .ThermalColourGlowBowRadio.Enabled = False
            .ThermalColourRainbowRadio.Enabled = False
            .ThermalColourFusionRadio.Enabled = False
            .ThermalColourBlackHotRadio.Enabled = False
            .ThermalColourWhiteHotRadio.Enabled = False
            .ThermalCloseShutterRadio.Enabled = False
            .ThermalOpenShutterRadio.Enabled = False
            .ThermalGainModeHighRadio.Enabled = False
            .ThermalGainModeLowRadio.Enabled = False
            .ThermalGainModeAutoRadio.Enabled = False
            .ThermalImageFlipOffRadio.Enabled = False
            .ThermalImageFlipOnRadio.Enabled = False
            .ThermalPerformManualFFCButton.Enabled = False
            ' The brightness and contrast fields get fixed starting text. Nothing here converts or
            ' range-checks those values.
            .ThermalBrightnessText.Text = "6250"
            .ThermalContrastText.Text = "128"
            ' All of the thermal AGC, colour, shutter, gain mode and image flip radios are
            ' unchecked. None of those settings appears selected after the reset.
            .ThermalAGCLogarithmicRadio.Checked = False
            .ThermalAGCLinearRadio.Checked = False
            .ThermalAGCManualRadio.Checked = False
            .ThermalAGCAutoBrightRadio.Checked = False
            .ThermalAGCOnceBrightRadio.Checked = False
            .ThermalAGCHistogramRadio.Checked = False
            .ThermalColourIceFireRadio.Checked = False
            .ThermalColourColour2Radio.Checked = False
            .ThermalColourColour1Radio.Checked = False
            .ThermalColourSepiaRadio.Checked = False
            .ThermalColourIronBow2Radio.Checked = False
            .ThermalColourIronBow1Radio.Checked = False
            .ThermalColourGlowBowRadio.Checked = False
            .ThermalColourRainbowRadio.Checked = False
            .ThermalColourFusionRadio.Checked = False
            .ThermalColourBlackHotRadio.Checked = False
            .ThermalColourWhiteHotRadio.Checked = False
            .ThermalCloseShutterRadio.Checked = False
            .ThermalOpenShutterRadio.Checked = False
            .ThermalGainModeHighRadio.Checked = False
            .ThermalGainModeLowRadio.Checked = False
            .ThermalGainModeAutoRadio.Checked = False
            .ThermalImageFlipOffRadio.Checked = False
            .ThermalImageFlipOnRadio.Checked = False
        End With

        'sonyset
        With SettingsSonySet
            ' Every command list, option list and value field is disabled in mixed order; each
            ' line only sets Enabled.
            .SonySetCommand1List.Enabled = False
            .SonySetValue6Text.Enabled = False
            .SonySetValue7Text.Enabled = False
            .SonySetValue5Text.Enabled = False
            .SonySetValue8Text.Enabled = False
            .SonySetValue4Text.Enabled = False
            .SonySetValue9Text.Enabled = False
            .SonySetValue3Text.Enabled = False
            .SonySetValue10Text.Enabled = False
            .SonySetValue2Text.Enabled = False
            .SonySetOption7List.Enabled = False
            .SonySetOption1List.Enabled = False
            .SonySetValue1Text.Enabled = False
            .SonySetOption2List.Enabled = False
            .SonySetOption3List.Enabled = False
            .SonySetCommand10List.Enabled = False
            .SonySetOption4List.Enabled = False
            .SonySetCommand9List.Enabled = False
            .SonySetOption5List.Enabled = False
            .SonySetCommand8List.Enabled = False
            .SonySetOption6List.Enabled = False
            .SonySetCommand6List.Enabled = False
            .SonySetOption8List.Enabled = False
            .SonySetCommand5List.Enabled = False
            .SonySetOption9List.Enabled = False
            .SonySetCommand4List.Enabled = False
            .SonySetOption10List.Enabled = False
            .SonySetCommand3List.Enabled = False
            .SonySetCommand2List.Enabled = False
            ' The clear, save, load, preset and get/set buttons are disabled together with the
            ' lists.
            .ClearSonySetTableButton.Enabled = False
            .SonySetCommand7List.Enabled = False
            .SaveSonySetFileButton.Enabled = False
            .SonySetPresetNumberList.Enabled = False
            .LoadSonySetFileButton.Enabled = False
            .CallSonySetPresetButton.Enabled = False
            .SetSonySetToMicButton.Enabled = False
            .GetSonySetFromMicButton.Enabled = False
        End With
        ' SonySet.ClearSonySetTable runs after its form's controls are disabled, while
        ' EnableListChanges is still False.
        SonySet.ClearSonySetTable()
        ' SetAdvancedAccess runs after every control above is in its reset state. Whatever it
        ' changes is applied on top of the reset instead of being overwritten by it, and still
        ' while EnableListChanges is False.
        SetAdvancedAccess()
        ' The flag is restored only after every reset step and both calls have finished. Change
        ' events raised from here on are treated as normal again by any handler that checks it.
        EnableListChanges = True
    End Sub

End Class
