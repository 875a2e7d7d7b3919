' Handles the form's link setup, incoming-data handling, protocol choice and access gating.
' ClearCamsetSettings resets the settings pages. SetupCommPort and ClearSerialPortBuffers work on
' whichever transport CommsConnection selects: 1 uses SerialPort, 2 the USB handle FT_Handle
' through FT_ driver calls, and 3 the IP path. Bytes from USB and IP are passed to GotData through
' Invoke. ChangeCamsetProtocol builds the Protocol object from the two lists, with
' EnableListChanges as a shared flag that stops the list handlers from re-entering it.
' CheckForUSBUnlock sets AdvancedAccess, which SetAdvancedAccess then reads together with the
' password fields and QuickStartMode.
Option Strict Off
Option Explicit On

Imports Universal_Camset.UsbUnlocks
Imports System
Imports Vcs.RcpPlus
Imports System.Windows.Forms

Imports Bosch.VideoSDK.GCALib.ErrorTexts
Imports Bosch.VideoSDK.GCALib
Imports Bosch.VideoSDK.CameoLib
Imports Bosch.VideoSDK.AxCameoLib

Partial Public Class Camset
    Inherits System.Windows.Forms.Form
#Region "Subroutines"

    ''' <summary>
    ''' Puts the settings pages into a neutral state. Both radios of each on/off pair are unchecked,
    ''' so neither choice shows until fresh values are applied. List selections are cleared and the
    ''' text boxes get fixed starting values. EnableListChanges is held False throughout, so change
    ''' events raised by these assignments are ignored.
    ''' </summary>
    Public Sub ClearCamsetSettings()
        ' Clears settings when model/protocal combinations have been changed
        EnableListChanges = False
        ' Reset all controls if exceptance fault has occured
        SettingsControl.PanReverseOnRadio.Checked = False
        SettingsControl.PanReverseOffRadio.Checked = False
        SettingsControl.TiltReverseOnRadio.Checked = False
        SettingsControl.TiltReverseOffRadio.Checked = False
        SettingsControl.ImageFlipOnRadio.Checked = False
        SettingsControl.ImageFlipOffRadio.Checked = False
        SettingsControl.WashwipeOnRadio.Checked = False
        SettingsControl.WashwipeOffRadio.Checked = False

        SettingsAlarm.AutoAlarmOnRadio.Checked = False
        SettingsAlarm.AutoAlarmOffRadio.Checked = False
        SettingsAlarm.MultiAlarmOnRadio.Checked = False
        SettingsAlarm.MultiAlarmOffRadio.Checked = False

        SettingsIRLowlight.PhotocellIROnRadio.Checked = False
        SettingsIRLowlight.PhotocellIROffRadio.Checked = False
        SettingsCamera.CameraPowerOnRadio.Checked = False
        SettingsCamera.CameraPowerOffRadio.Checked = False
        SettingsCamera.DigitalZoomOnRadio.Checked = False
        SettingsCamera.DigitalZoomOffRadio.Checked = False
        SettingsControl.AutoFlipOnRadio.Checked = False
        SettingsControl.AutoFlipOffRadio.Checked = False
        SettingsIRLowlight.AutoIROnRadio.Checked = False
        SettingsIRLowlight.AutoIROffRadio.Checked = False
        SettingsIRLowlight.AutoLowlightOnRadio.Checked = False
        SettingsIRLowlight.AutoLowlightOffRadio.Checked = False
        SettingsIRLowlight.IRIlluminationOnRadio.Checked = False
        SettingsIRLowlight.IRIlluminationOffRadio.Checked = False
        SettingsControl.EFlipOnRadio.Checked = False
        SettingsControl.EFlipOffRadio.Checked = False
        SettingsControl.HomeToPresetRadio.Checked = False
        SettingsControl.HomeToTourRadio.Checked = False
        SettingsControl.HomeToPatternRadio.Checked = False
        SettingsControl.AutoHomeOffRadio.Checked = False
        SettingsAlarm.Relay1NormOpenRadio.Checked = False
        SettingsAlarm.Relay1NormClosedRadio.Checked = False
        SettingsAlarm.Relay2NormOpenRadio.Checked = False
        SettingsAlarm.Relay2NormClosedRadio.Checked = False
        SettingsAlarm.Relay1Alarms1to4Radio.Checked = False
        SettingsAlarm.Relay1Alarms1to8Radio.Checked = False
        SettingsAlarm.Relay2Alarms5to8Radio.Checked = False
        SettingsAlarm.Relay2Alarms1to8Radio.Checked = False
        SettingsAlarm.ReArm1Radio.Checked = False
        SettingsAlarm.ReArm5Radio.Checked = False
        SettingsAlarm.ReArm10Radio.Checked = False
        SettingsAlarm.ReArm60Radio.Checked = False
        SettingsIRLowlight.MaxGainList.SelectedItem = Nothing
        SettingsIRLowlight.MinShutterList.SelectedItem = Nothing
        ' Home timing starts at 0 seconds and 5 minutes, and both lens recalibration fields start
        ' at 0.
        SettingsControl.HomeSecondsText.Text = "0"
        SettingsControl.HomeMinutesText.Text = "5"
        SettingsCamera.LensRecalPeriodText.Text = "0"
        SettingsCamera.LensRecalInactivityText.Text = "0"
        SettingsPrivacy.PrivacyCantedRadioButton.Checked = False
        SettingsPrivacy.PrivacyUprightRadioButton.Checked = False
        SettingsPrivacy.PrivacyInvertedRadioButton.Checked = False
        SettingsPrivacy.PrivacyInvertedIRRadioButton.Checked = False

        ' Thermal brightness and contrast get fixed starting numbers rather than blanks, so later
        ' parsing of these boxes has a value to read.
        SettingsThermal.ThermalBrightnessText.Text = "6250"
        SettingsThermal.ThermalContrastText.Text = "128"
        SettingsThermal.ThermalAGCLogarithmicRadio.Checked = False
        SettingsThermal.ThermalAGCLinearRadio.Checked = False
        SettingsThermal.ThermalAGCManualRadio.Checked = False
        SettingsThermal.ThermalAGCAutoBrightRadio.Checked = False
        SettingsThermal.ThermalAGCOnceBrightRadio.Checked = False
        SettingsThermal.ThermalAGCHistogramRadio.Checked = False
        SettingsThermal.ThermalColourIceFireRadio.Checked = False
        SettingsThermal.ThermalColourColour2Radio.Checked = False
        SettingsThermal.ThermalColourColour1Radio.Checked = False
        SettingsThermal.ThermalColourSepiaRadio.Checked = False
        SettingsThermal.ThermalColourIronBow2Radio.Checked = False
        SettingsThermal.ThermalColourIronBow1Radio.Checked = False
        SettingsThermal.ThermalColourGlowBowRadio.Checked = False
        SettingsThermal.ThermalColourRainbowRadio.Checked = False
        SettingsThermal.ThermalColourFusionRadio.Checked = False
        SettingsThermal.ThermalColourBlackHotRadio.Checked = False
        SettingsThermal.ThermalColourWhiteHotRadio.Checked = False
        SettingsThermal.ThermalCloseShutterRadio.Checked = False
        SettingsThermal.ThermalOpenShutterRadio.Checked = False
        SettingsThermal.ThermalGainModeHighRadio.Checked = False
        SettingsThermal.ThermalGainModeLowRadio.Checked = False
        SettingsThermal.ThermalGainModeAutoRadio.Checked = False
        SettingsThermal.ThermalImageFlipOffRadio.Checked = False
        SettingsThermal.ThermalImageFlipOnRadio.Checked = False
        ' Set True unconditionally at the end, so a caller that needs the flag False afterwards
        ' must clear it again.
        EnableListChanges = True
    End Sub

    ''' <summary>
    ''' Applies baud, parity, data bits and stop bits to the transport CommsConnection selects. In
    ''' every case it also copies them onto SerialPort, so its properties mirror the last requested
    ''' framing. For USB, the framing is sent only if setting the baud rate succeeded. For IP, the
    ''' values go to SetupIPPort: baud and parity as strings, and stop and data bits as bytes.
    ''' </summary>
    Public Sub SetupCommPort(ByVal Baud As Integer, ByVal Parity As System.IO.Ports.Parity, ByVal DataBits As Integer, ByVal StopBits As Integer)
        Dim BitParity As Integer
        Dim BitStop As Integer

        Select Case CommsConnection
            Case 2  ' USB port
                FT_Status = FT_SetBaudRate(FT_Handle, Baud)
                If FT_Status = FT_OK Then
                    ' Data bit counts other than 8 or 7 are left as given.
                    Select Case DataBits
                        Case 8
                            DataBits = FT_DATA_BITS_8
                        Case 7
                            DataBits = FT_DATA_BITS_7
                    End Select
                    Select Case Parity
                        Case System.IO.Ports.Parity.None
                            BitParity = FT_PARITY_NONE
                        Case System.IO.Ports.Parity.Even
                            BitParity = FT_PARITY_EVEN
                        Case System.IO.Ports.Parity.Odd
                            BitParity = FT_PARITY_ODD
                        Case System.IO.Ports.Parity.Mark
                            BitParity = FT_PARITY_MARK
                        Case System.IO.Ports.Parity.Space
                            BitParity = FT_PARITY_SPACE
                    End Select
                    ' Stop bits map to the driver's codes, 1 to 0 and 2 to 1. Any other count
                    ' leaves BitStop at its initial 0, the same code as one stop bit.
                    Select Case StopBits
                        Case 1
                            BitStop = 0
                        Case 2
                            BitStop = 1
                    End Select

                    ' Values are narrowed to bytes for the driver call. The resulting status is
                    ' stored in FT_Status but not tested in this method.
                    FT_Status = FT_SetDataCharacteristics(FT_Handle, CByte(DataBits), CByte(BitStop), CByte(BitParity))
                End If
            Case 3  ' IP port
                ' DefaultCaption and the two trailing numbers are passed through unchanged to
                ' SetupIPPort.
                SetupIPPort(CStr(Baud), CByte(StopBits), CStr(Parity), CByte(DataBits), DefaultCaption, 0, 2)
        End Select

        ' Runs after every branch, including USB and IP, so SerialPort always holds the most
        ' recent framing.
        SerialPort.BaudRate = Baud
        SerialPort.Parity = Parity
        SerialPort.DataBits = DataBits
        ' Integer 1 or 2 converts directly to the StopBits members One and Two.
        SerialPort.StopBits = CType(StopBits, System.IO.Ports.StopBits)
    End Sub

    ''' <summary>
    ''' Discards both serial buffers, but only when the serial link is selected and the port is
    ''' open. USB and IP links are untouched, and a closed port is skipped because discarding on it
    ''' throws.
    ''' </summary>
    Sub ClearSerialPortBuffers()

        If CommsConnection = 1 Then
            If SerialPort.IsOpen = True Then
                SerialPort.DiscardInBuffer()
                SerialPort.DiscardOutBuffer()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Polls for incoming data on each tick. For the serial link it calls the DataReceived handler
    ''' directly and returns. Otherwise it asks the USB driver how many bytes are queued.
    ''' </summary>
    Private Sub UsbReadTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsbReadTimer.Tick
        ' On Linux the serial port is polled here too, as Mono raises no DataReceived event.
        If CommsConnection = 1 Then SerialPort_DataReceived(SerialPort, Nothing) : Exit Sub
        ' Read that lastair on the USB port
        FT_Status = FT_GetQueueStatus(FT_Handle, FT_RxQ_Bytes)
        ' GotData is invoked once per tick, however many bytes are waiting, so reading the queued
        ' bytes is left to GotData.
        If FT_RxQ_Bytes > 0 Then
            Invoke(New System.EventHandler(AddressOf GotData))
        End If
    End Sub

    ''' <summary>
    ''' Creates the Protocol object for the selected model and protocol pair. It then calls that
    ''' object's SetupForm, or ResetAllControls when the pair has no class. Models 500 and 412
    ''' disable the cleaning-time group, while 300/400/440 enables it, and the washwipe captions
    ''' change with the model. Example: model 412 with AD sets ProtocolOK False, so ResetAllControls
    ''' runs. Model 412 with Bosch creates Bosch_MIC_412 and calls its SetupForm.
    ''' </summary>
    Private Sub ChangeCamsetProtocol()
        ' Changes MIC Model and Protocol
        Dim ProtocolOK As Boolean

        ProtocolOK = True
        ' Held False so any list change made while the new protocol is applied is ignored by the
        ' SelectedIndexChanged handlers instead of re-entering this method.
        EnableListChanges = False

        If MicModelList.SelectedIndex > -1 And ProtocolList.SelectedIndex > -1 Then
            ' This first Select adjusts only model 500's controls; the other models set theirs
            ' inside the second Select.
            Select Case MicModelList.SelectedItem
                Case "500"
                    CamsetSettings.m_ctlCleaningTimeGroup.Enabled = False
                    SettingsControl.WashwipeOnRadio.Text = "Auto Off"
                    SettingsControl.WashwipeOffRadio.Text = "Manual Off"
            End Select

            ' A model or protocol text that matches no Case leaves Protocol holding its previous
            ' object with ProtocolOK still True, so that object's SetupForm runs again.
            Select Case MicModelList.SelectedItem
                Case "500"
                    Select Case ProtocolList.SelectedItem
                        Case "AD"
                            Protocol = New AD_MIC_500_Module.AD_MIC_500
                        Case "Bosch"
                            Protocol = New Bosch_MIC_500_Module.Bosch_MIC_500
                        Case "FV"
                            Protocol = New FV_MIC_500_Module.FV_MIC_500
                        Case "Kalatel"
                            Protocol = New Kalatel_MIC_500_Module.Kalatel_MIC_500
                        Case "Mirilio"
                            ' For model 500, Mirilio and Vicon have no class, so they set
                            ' ProtocolOK False instead of creating an object.
                            ProtocolOK = False
                        Case "Panasonic"
                            Protocol = New Panasonic_MIC_500_Module.Panasonic_MIC_500
                        Case "Pelco D"
                            Protocol = New Pelco_D_MIC_500_Module.Pelco_D_MIC_500
                        Case "Pelco P"
                            Protocol = New Pelco_P_MIC_500_Module.Pelco_P_MIC_500
                        Case "Photoscan"
                            Protocol = New Photoscan_MIC_500_Module.Photoscan_MIC_500
                        Case "VCL"
                            Protocol = New VCL_MIC_500_Module.VCL_MIC_500
                        Case "Vicon"
                            ProtocolOK = False
                    End Select

                Case "300/400/440"
                    CamsetSettings.m_ctlCleaningTimeGroup.Enabled = True
                    SettingsControl.WashwipeOnRadio.Text = "WashWipe On"
                    SettingsControl.WashwipeOffRadio.Text = "WashWipe Off"
                    Select Case ProtocolList.SelectedItem
                        Case "AD"
                            Protocol = New AD_MIC_400_Module.AD_MIC_400
                        Case "Bosch"
                            Protocol = New Bosch_MIC_400_Module.Bosch_MIC_400
                        Case "FV"
                            Protocol = New FV_MIC_400_Module.FV_MIC_400
                        Case "Kalatel"
                            Protocol = New Kalatel_MIC_400_Module.Kalatel_MIC_400
                        Case "Mirilio"
                            Protocol = New Mirilio_MIC_400_Module.Mirilio_MIC_400
                        Case "Panasonic"
                            Protocol = New Panasonic_MIC_400_Module.Panasonic_MIC_400
                        Case "Pelco D"
                            Protocol = New Pelco_D_MIC_400_Module.Pelco_D_MIC_400
                        Case "Pelco P"
                            Protocol = New Pelco_P_MIC_400_Module.Pelco_P_MIC_400
                        Case "Photoscan"
                            Protocol = New Photoscan_MIC_400_Module.Photoscan_MIC_400
                        Case "VCL"
                            Protocol = New VCL_MIC_400_Module.VCL_MIC_400
                        Case "Vicon"
                            Protocol = New Vicon_MIC_400_Module.Vicon_MIC_400
                    End Select

                Case "412"
                    CamsetSettings.m_ctlCleaningTimeGroup.Enabled = False
                    SettingsControl.WashwipeOnRadio.Text = "WashWipe On"
                    SettingsControl.WashwipeOffRadio.Text = "WashWipe Off"
                    Select Case ProtocolList.SelectedItem
                        Case "AD"
                            ' Model 412 has no class for AD, Mirilio, Photoscan or Vicon.
                            ProtocolOK = False
                        Case "Bosch"
                            Protocol = New Bosch_MIC_412_Module.Bosch_MIC_412
                        Case "FV"
                            Protocol = New FV_MIC_412_Module.FV_MIC_412
                        Case "Kalatel"
                            Protocol = New Kalatel_MIC_412_Module.Kalatel_MIC_412
                        Case "Mirilio"
                            ProtocolOK = False
                        Case "Panasonic"
                            Protocol = New Panasonic_MIC_412_Module.Panasonic_MIC_412
                        Case "Pelco D"
                            Protocol = New Pelco_D_MIC_412_Module.Pelco_D_MIC_412
                        Case "Pelco P"
                            Protocol = New Pelco_P_MIC_412_Module.Pelco_P_MIC_412
                        Case "Photoscan"
                            ProtocolOK = False
                        Case "VCL"
                            Protocol = New VCL_MIC_412_Module.VCL_MIC_412
                        Case "Vicon"
                            ProtocolOK = False
                    End Select
            End Select

            ' When ProtocolOK is False, Protocol is not replaced and keeps whatever object it held
            ' before.
            If ProtocolOK Then Protocol.SetupForm() Else ResetAllControls()

        End If

        EnableListChanges = True
        ' Called on every path through the method, including when either list had no selection.
        UpdateUCSetupFile()
    End Sub

    ''' <summary>
    ''' Ignored while EnableListChanges is False, so changes made by this form's own routines do not
    ''' trigger a protocol rebuild.
    ''' </summary>
    Private Sub MicModelList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MicModelList.SelectedIndexChanged
        If EnableListChanges Then
            ChangeCamsetProtocol()
        End If
    End Sub

    ''' <summary>
    ''' Same guard as the model list handler, since either list changing alters the model and
    ''' protocol pair.
    ''' </summary>
    Private Sub ProtocolList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProtocolList.SelectedIndexChanged
        If EnableListChanges Then
            ChangeCamsetProtocol()
        End If
    End Sub

    ''' <summary>
    ''' One-shot timer: it disables itself and sets KeyAllowed, so the next keyboard command can be
    ''' accepted only after the interval elapses.
    ''' </summary>
    Private Sub KeyboardControlTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyboardControlTimer.Tick
        KeyboardControlTimer.Enabled = False
        KeyAllowed = True
    End Sub

    ''' <summary>
    ''' Sets one speed on all four speed track bars and their percentage labels, so every form shows
    ''' the same value. NewSpeed must lie within each track bar's Minimum and Maximum, because
    ''' assigning Value outside that range throws.
    ''' </summary>
    Public Sub UpdateSpeedTrackBars(ByVal NewSpeed As Integer)
        ' Stops recursive adjustment
        PTZControls.SpeedTrackBar.Value = NewSpeed
        MotorTestPTZ.MotorTestSpeedTrackBar.Value = NewSpeed
        RotationAnalyser.SpeedTrackBar.Value = NewSpeed
        Privacy4CalibrationForm.PrivacySpeedTrackBar.Value = NewSpeed

        ' Format with an empty format string gives the plain number, so a speed of 50 becomes
        ' "50%".
        PTZControls.SpeedLabel.Text = Format(NewSpeed, "") & "%"
        MotorTestPTZ.MotorTestSpeedLabel.Text = Format(NewSpeed, "") & "%"
        RotationAnalyser.SpeedLabel.Text = Format(NewSpeed, "") & "%"
        Privacy4CalibrationForm.PrivacySpeedLabel.Text = Format(NewSpeed, "") & "%"
    End Sub

    ''' <summary>
    ''' Opens each attached USB device by index, reads its configuration byte, and closes it again.
    ''' The first device whose low two bits are 2 or 3 sets AdvancedAccess True and ends the scan.
    ''' Example: a byte of &amp;H06 gives 6 And 3 = 2, so access is granted; &amp;H05 gives 1, so
    ''' the scan moves on. This method only ever sets AdvancedAccess, never clears it.
    ''' </summary>
    Private Sub CheckForUSBUnlock()
        Dim Config As Byte
        Dim DeviceCount As Byte

        ' Config starts at 0 and is not reset per device. A device that fails to open therefore
        ' keeps the previous, non-matching byte and cannot grant access.
        Config = &H0
        GetFTDeviceCount()
        If FT_Device_Count > 0 Then
            ' check if an attached UNLOCKED device has settings as ADVANCED
            DeviceCount = 0
            ' The device index comes from DeviceCount, not from the list entries themselves.
            For Each FTDeviceIndex As FT_DEVICE_LIST In FT_DeviceList
                FT_Status = FT_OpenByIndex(DeviceCount, FT_Handle)
                If FT_Status = FT_OK Then
                    Config = GetUSBConfigurationByte()
                End If
                ' Close is called whether or not the open succeeded.
                FT_Status = FT_Close(FT_Handle)

                ' only advanced or themal are unlocked at this stage
                If ((Config And &H3) = &H2) Or ((Config And &H3) = &H3) Then
                    AdvancedAccess = True
                    Exit For
                End If
                DeviceCount = DeviceCount + 1
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets two tiers of features. The first tier covers the clear-stats, serial-number and
    ''' security-code buttons and the calibration, analyser, motor-parameter and boot-menu tools. It
    ''' needs either AdvancedAccess or the advanced-controls password, and stays off in quick start
    ''' mode. The second tier of settings, testing and utility menus depends only on QuickStartMode.
    ''' Finally the method rebuilds ProtocolList and tries to restore the earlier selection.
    ''' </summary>
    Public Sub SetAdvancedAccess()
        ' Enables visibility and entry of MIC Advacnce Access features
        Dim EnableAdvanced As Boolean
        Dim OldProtocol As String

        EnableAdvanced = False

        ' Setup advanced access for various controls
        If (AdvancedAccess Or (UCase(CamsetSettings.AdvancedControlsPasswordText.Text) = "MICADVANCED")) And (QuickStartMode = False) Then
            EnableAdvanced = True
        End If

        TemperatureTimers.ClearStatsButton.Visible = EnableAdvanced
        SettingsSerialNumber.ApplySerialNoButton.Visible = EnableAdvanced
        MICProgrammer.ShowSetSecurityCodeButton(EnableAdvanced)

        Privacy3CalibrationToolStripMenuItem.Enabled = EnableAdvanced
        Privacy4CalibrationToolStripMenuItem.Enabled = EnableAdvanced
        RotationalAnalyserToolStripMenuItem.Enabled = EnableAdvanced
        BrushedMotorParametersToolStripMenuItem.Enabled = EnableAdvanced
        BootSetupMenuExplorerToolStripMenuItem.Enabled = EnableAdvanced


        ' Advanced Mode menus
        If QuickStartMode Then
            EnableAdvanced = False
        Else
            EnableAdvanced = True
        End If

        PresetsAndToursToolStripMenuItem.Enabled = EnableAdvanced
        IRLowlightSettingsToolStripMenuItem.Enabled = EnableAdvanced
        GeneralControlToolStripMenuItem.Enabled = EnableAdvanced
        CameraModuleToolStripMenuItem.Enabled = EnableAdvanced
        IRLowlightSettingsToolStripMenuItem.Enabled = EnableAdvanced
        AlarmToolStripMenuItem.Enabled = EnableAdvanced
        PrivacyToolStripMenuItem.Enabled = EnableAdvanced
        ThermalToolStripMenuItem.Enabled = EnableAdvanced
        CaptionsToolStripMenuItem.Enabled = EnableAdvanced
        SonySetToolStripMenuItem.Enabled = EnableAdvanced
        DefaultLoaderToolStripMenuItem.Enabled = EnableAdvanced
        SerialNumberToolStripMenuItem.Enabled = EnableAdvanced
        ReMapPelcoAuxiliaryToolStripMenuItem.Enabled = EnableAdvanced

        ' MIC Utilities
        ShowBootMessageToolStripMenuItem.Enabled = EnableAdvanced

        ' Hardware Testing and Utilities
        RunSelfDiagnosisToolStripMenuItem.Enabled = EnableAdvanced
        CommunicationsTestingToolStripMenuItem.Enabled = EnableAdvanced
        DataMonitorToolStripMenuItem.Enabled = EnableAdvanced
        MotorTestToolStripMenuItem.Enabled = EnableAdvanced

        ' Miscellaneous
        MICStatisticsToolStripMenuItem.Enabled = EnableAdvanced
        SendCustomCommandToolStripMenuItem.Enabled = EnableAdvanced
        EEPROMCopierToolStripMenuItem.Enabled = EnableAdvanced

        ' Saved before Clear so it can be reselected. If the saved item is absent from the rebuilt
        ' list, such as Photoscan without the password, the list ends up with no selection.
        OldProtocol = ProtocolList.SelectedItem
        ProtocolList.Items.Clear()

        ' The two lists differ only by Photoscan, which is offered just when the protocol-access
        ' password is entered.
        If UCase(CamsetSettings.ProtocolAccessPasswordText.Text) = "MICPHOTOSCAN" Then
            ProtocolList.Items.Add("AD")
            ProtocolList.Items.Add("Bosch")
            ProtocolList.Items.Add("FV")
            ProtocolList.Items.Add("Kalatel")
            ProtocolList.Items.Add("Mirilio")
            ProtocolList.Items.Add("Panasonic")
            ProtocolList.Items.Add("Pelco D")
            ProtocolList.Items.Add("Pelco P")
            ProtocolList.Items.Add("Photoscan")
            ProtocolList.Items.Add("VCL")
            ProtocolList.Items.Add("Vicon")
        Else
            ProtocolList.Items.Add("AD")
            ProtocolList.Items.Add("Bosch")
            ProtocolList.Items.Add("FV")
            ProtocolList.Items.Add("Kalatel")
            ProtocolList.Items.Add("Mirilio")
            ProtocolList.Items.Add("Panasonic")
            ProtocolList.Items.Add("Pelco D")
            ProtocolList.Items.Add("Pelco P")
            ProtocolList.Items.Add("VCL")
            ProtocolList.Items.Add("Vicon")
        End If

        ' A change of selection here raises SelectedIndexChanged, which runs ChangeCamsetProtocol
        ' unless EnableListChanges is False at the time.
        ProtocolList.SelectedItem = OldProtocol
    End Sub

    ''' <summary>
    ''' Reads the open device's user area and returns its last byte as the configuration. It returns
    ''' 0 when the size query fails, the area is empty, or the read fails. FT_Handle must already be
    ''' open, as CheckForUSBUnlock ensures before calling. For example, a 12-byte area yields
    ''' ReadData(11).
    ''' </summary>
    Private Function GetUSBConfigurationByte() As Byte
        Dim USBuabytes As Integer
        Dim Endbyte As Integer
        Dim ReadData() As Byte
        Dim Configuration As Byte

        FT_Status = FT_EE_UASize(FT_Handle, USBuabytes)

        ' -1 marks a failed size query, so the size test below takes the zero path.
        If FT_Status <> FT_OK Then
            USBuabytes = -1
        End If

        If USBuabytes > 0 Then
            ReDim ReadData(USBuabytes - 1)

            ' ReadData(0) gives the driver the start of the buffer. Endbyte receives a count from
            ' the driver, but only the last slot of the buffer is used.
            FT_Status = FT_EE_UARead(FT_Handle, ReadData(0), USBuabytes, Endbyte)

            If FT_Status = FT_OK Then
                Configuration = ReadData(USBuabytes - 1)
            Else
                Configuration = 0
            End If

        Else
            Configuration = 0
        End If

        Return Configuration
    End Function

    ''' <summary>
    ''' The whole form is disabled while the comms dialog is open and re-enabled after it closes.
    ''' </summary>
    Private Sub ConfigureMicCommsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigureMicCommsButton.Click
        Enabled = False
        MicSettings.ShowDialog()
        Enabled = True
    End Sub

    ''' <summary>
    ''' A nonzero header status shows an error box and returns without reading any data. Otherwise
    ''' each available byte is read one at a time into NewIPByte, and GotData is invoked once per
    ''' byte. GotData must use NewIPByte before the next read overwrites it. Invoke runs GotData on
    ''' the form's thread and waits for it, which keeps the bytes in order.
    ''' </summary>
    Public Sub IPRxDataCallBack(ByVal obj As Object, ByVal hdr As RcpHeader, ByVal Ris As RcpInputStream)
        ' Called asynchronously by Vcs.Rcp when data is to be recall over IP
        Dim IPMessageLength As Integer
        Dim IPMessageCount As Integer

        If Not hdr.status = 0 Then
            MsgBox("Error receiving over IP, try :" & vbNewLine & vbNewLine & _
                   "  - Confirming all network connections" & vbNewLine & _
                   "  - Pinging the device manually" & vbNewLine & _
                   "  - Resetting any routing hardware" & vbNewLine & _
                   "  - Resetting the device itself" & vbNewLine & vbNewLine & _
                   "The current connection will be closed.", _
                   MsgBoxStyle.OkOnly, "IP Receive Error")
            Exit Sub
        End If

        ' At this point an IP string is being received as a bytestream
        ' Therefore to avoid any ASCII conversion an IP byte handler
        ' is required - hence the event driven approach (as with the serial port)
        ' is the connverter here
        IPMessageLength = Ris.available()
        For IPMessageCount = 1 To IPMessageLength
            NewIPByte = Ris.readOctet()
            Invoke(New EventHandler(AddressOf GotData))
        Next
    End Sub

#End Region

End Class
