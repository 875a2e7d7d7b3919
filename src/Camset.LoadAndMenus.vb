' Loads the main form's saved state at start-up and routes its menus, connection buttons and IP
' transmit errors to the rest of the program. Camset_Load prepares the serial port and the
' sub-pages, then copies each persisted setting into its control. The address and site boxes write
' back to the settings whenever their text is numeric, so values restored on load can be saved
' again straight away. Most menu items only call SwitchActiveForm with a page value, while a few
' run protocol actions behind an OK/Cancel prompt or reconfigure the serial port for a modal tool.
' CommsConnection value 3 gates the IP-only actions, and each top menu heading keeps a hover flag
' and a drop-down flag so its text turns white only once both are cleared.
Imports System.IO.File
Imports System.Text.ASCIIEncoding

Imports Vcs.RcpPlus

Imports System.Runtime.InteropServices

Partial Public Class Camset
    Inherits System.Windows.Forms.Form

    Public Start As Integer
    ''' <summary>
    ''' Working directory captured in Camset_Load. The help file is looked for here, so starting the
    ''' program from another directory moves the help path with it.
    ''' </summary>
    Public RootDir As String
    ''' <summary>
    ''' Read by Camset_Move to keep the searching dialog centred over this form. It is set outside
    ''' this file.
    ''' </summary>
    Public SearchingIPDevicesOnDisplay As Boolean


    ''' <summary>
    ''' Inside Camset this name hides System.Windows.Forms.ToolStripItem, so any use of
    ''' ToolStripItem in this class means this structure. It holds the two flags that together
    ''' decide a menu heading's text colour.
    ''' </summary>
    Public Structure ToolStripItem
        Dim MouseOver As Boolean
        Dim DropDown As Boolean
    End Structure

    Public Delegate Sub myDelegate()

    ''' <summary>
    ''' One flag pair per top-level menu heading. These are fields of a value type, so the handlers
    ''' below change the stored flags in place. Turning them into properties would make those member
    ''' assignments stop compiling.
    ''' </summary>
    Private FileToolStrip As ToolStripItem
    Private StandardControlsToolStrip As ToolStripItem
    Private SetupsToolStrip As ToolStripItem
    Private AdvancedSetupsToolStrip As ToolStripItem
    Private DiagnosticsToolStrip As ToolStripItem
    Private HelpToolStrip As ToolStripItem


    ''' <summary>
    ''' Completion callback for an IP transmit. Only the header status is examined: zero means
    ''' success and nothing happens.
    ''' </summary>
    Public Sub IPTxCallBack(ByVal obj As Object, ByVal hdr As RcpHeader, ByVal Ris As RcpInputStream)

        If hdr.status <> 0 Then
            ' A failure is reported only while the IP connection mode (3) is active. In any other
            ' mode a failed status is dropped silently.
            If CommsConnection = 3 Then
                MsgBox("Error transmiting over IP, try :" & vbNewLine _
                & "" & vbNewLine _
                & "  - Confirming all network connections" & vbNewLine _
                & "  - Pinging the device manually" & vbNewLine _
                & "  - Resetting any routing hardware" & vbNewLine _
                & "  - Resetting the device itself" & vbNewLine _
                & "" & vbNewLine _
                & "The current connection will be closed.", , "IP Transmit Error")
                ' Invoke runs IP.IPTransmitFail on the form's UI thread and waits for it to
                ' finish, so the failure handling never touches controls from the callback's
                ' thread. The target has to match the EventHandler signature.
                Me.Invoke(New EventHandler(AddressOf IP.IPTransmitFail))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the disconnect dialog with three views of the serial setup, shows it modally, and
    ''' tears down the IP connection only if the user confirms with OK. Any other result leaves the
    ''' connection and every control untouched.
    ''' </summary>
    Private Sub DisconnectAnIPDevice()

        ' The "Current" column shows this PC's serial port values. The function, protocol and
        ' duplex entries are fixed text rather than values read from the port.
        DisconnectIPDevice.CurrentBaud.Text = SerialPort.BaudRate
        DisconnectIPDevice.CurrentParity.Text = SerialPort.Parity.ToString
        DisconnectIPDevice.CurrentDataBits.Text = SerialPort.DataBits
        DisconnectIPDevice.CurrentStopBits.Text = SerialPort.StopBits
        DisconnectIPDevice.CurrentPortFunction.Text = "Transparent"
        DisconnectIPDevice.CurrentSerialProtocol.Text = "RS485 / 422"
        DisconnectIPDevice.CurrentCommsMode.Text = "Full Duplex"

        ' The "Previous" column shows the settings last read from the IP device, taken from
        ' CurrentIPSettings.
        DisconnectIPDevice.PreviousBaud.Text = CurrentIPSettings.BaudRate
        DisconnectIPDevice.PreviousParity.Text = CurrentIPSettings.ParityString
        DisconnectIPDevice.PreviousDataBits.Text = CurrentIPSettings.DataBits
        DisconnectIPDevice.PreviousStopBits.Text = CurrentIPSettings.StopBits
        DisconnectIPDevice.PreviousPortFunction.Text = CurrentIPSettings.SerialPortAppModeString
        DisconnectIPDevice.PreviousSerialProtocol.Text = CurrentIPSettings.SerialPortModeString
        DisconnectIPDevice.PreviousCommsMode.Text = CurrentIPSettings.HalfDuplexModeString

        ' The manual combos start on the previous values. A combo whose items do not contain the
        ' given value keeps its existing selection.
        DisconnectIPDevice.ManualBaudCombo.SelectedItem = CurrentIPSettings.BaudRate
        DisconnectIPDevice.ManualParityCombo.SelectedItem = CurrentIPSettings.ParityString
        ' Format with an empty pattern turns the numeric data and stop bits into their plain text
        ' form before they are matched against the combo items.
        DisconnectIPDevice.ManualDataBitsCombo.SelectedItem = Format(CurrentIPSettings.DataBits, "")
        DisconnectIPDevice.ManualStopBitsCombo.SelectedItem = Format(CurrentIPSettings.StopBits, "")
        DisconnectIPDevice.ManualPortFunctionCombo.SelectedItem = CurrentIPSettings.SerialPortAppModeString
        DisconnectIPDevice.ManualSerialFunctionCombo.SelectedItem = CurrentIPSettings.SerialPortModeString
        DisconnectIPDevice.ManualCommsModeCombo.SelectedItem = CurrentIPSettings.HalfDuplexModeString

        DisconnectIPDevice.PreviousSetupRadio.Checked = True

        DisconnectIPDevice.DialogResult = Windows.Forms.DialogResult.Cancel
        ' The main form is disabled while the dialog is open and re-enabled afterwards, whatever
        ' the result.
        Me.Enabled = False
        Dim TempResult As DialogResult = DisconnectIPDevice.ShowDialog
        Me.Enabled = True

        If TempResult = Windows.Forms.DialogResult.OK Then

            CurrentIPAddressText.Text = "Not Connected"
            IP.CloseIPConnection()
            ' Resetting to 0 also turns off the video button's action and the transmit-error
            ' report, because both test for mode 3.
            CommsConnection = 0
            DisconnectIPDeviceButton.Enabled = False
            ShowVideoButton.Enabled = False
            CommPortList.Enabled = True
            ' Choosing "Close" in the port list leaves the serial side in its closed state now
            ' that the list is usable again.
            CommPortList.SelectedItem = "Close"

        End If

    End Sub

    Private Sub DisconnectIPDeviceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectIPDeviceButton.Click

        DisconnectAnIPDevice()

    End Sub

    ''' <summary>
    ''' Start-up sequence. The order matters: the port list is filled before a saved port can be
    ''' chosen from it, and the controls are reset before saved settings are applied, so the saved
    ''' values win. UniversalCamsetBooted is set last, only after every step has run.
    ''' </summary>
    Private Sub Camset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Turns off the cross-thread check on controls, so touching a control from another thread
        ' does not throw InvalidOperationException under the debugger.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
        ' Registers the form as a message filter only when running on Unix. This requires Camset
        ' to implement IMessageFilter.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Application.AddMessageFilter(Me)

        RootDir = CurDir()
        ' The serial port's default ASCII encoding turns bytes above 127 into '?'. The system
        ' default code page maps them to characters instead.
        SerialPort.Encoding = System.Text.Encoding.Default
        ' Raises the DTR line whenever the port is open.
        SerialPort.DtrEnable = True

        RefreshCommPortList()

        SonySet.BuildSonySetLists()

        ResetAllControls()

        MotorTestMain.SetupPotTestGraph()
        MotorTestMain.ResetPotTestPWMStatstics()

        ' Runs before the saved settings are applied.
        CheckForUSBUnlock()

        ' The settings sub-form is swapped out for the PTZ sub-form inside the motor test panel.
        ' TopLevel must be False before a Form can be added to another control's Controls
        ' collection, otherwise Add throws.
        MotorTestMain.ControlsPanel.Controls.Remove(MotorTestSettings)
        MotorTestPTZ.TopLevel = False
        MotorTestMain.ControlsPanel.Controls.Add(MotorTestPTZ)
        MotorTestPTZ.Show()
        MotorTestMain.PotTestSubControl = MotorTest.PTZ
        MotorTestMain.MotorTestSubControlButton.Text = "Plot Settings"

        ' Starts with no IP device marked as connected. An IP connection is never reopened on
        ' start-up.
        CurrentIPSettings.Connected = False

        ' Reload re-reads the persisted settings and discards any unsaved in-memory changes before
        ' the values are copied out.
        My.Settings.Reload()

        ' The passwords are restored only when the user chose to save them. Otherwise the password
        ' boxes keep their reset contents.
        If My.Settings.SavePassword = True Then
            CamsetSettings.SavePasswordCheckBox.Checked = My.Settings.SavePassword
            CamsetSettings.AdvancedControlsPasswordText.Text = My.Settings.AdvancedAccessPassword
            CamsetSettings.ProtocolAccessPasswordText.Text = My.Settings.ProtocolAccessPassword
        End If

        MICProgrammer.SetMOTFilename(My.Settings.MOTFile)
        MicModelList.SelectedItem = My.Settings.Model

        ' Assigning the saved address fires CurrentAddress_TextChanged, which saves the same value
        ' back if it is numeric.
        CurrentAddress.Text = My.Settings.MICAddress

        SiteText.Text = My.Settings.MICSite

        IPDeviceList.IPAddress1Text.Text = My.Settings.IPAddressPart1
        IPDeviceList.IPAddress2Text.Text = My.Settings.IPAddressPart2
        IPDeviceList.IPAddress3Text.Text = My.Settings.IPAddressPart3
        IPDeviceList.IPAddress4Text.Text = My.Settings.IPAddressPart4

        ' Three-way choice: FourWire and HalfDuplex map to their own radio buttons, and any other
        ' stored value, including an unset one, selects TwoWire.
        If My.Settings.CommsMode = FourWire Then
            CamsetSettings.FourWire.Checked = True
        ElseIf My.Settings.CommsMode = HalfDuplex Then
            CamsetSettings.HalfDuplex.Checked = True
        Else
            CamsetSettings.TwoWire.Checked = True
        End If

        CamsetSettings.RTSCheck.Checked = My.Settings.RTSEnabled
        CamsetSettings.VideoAlwaysOnTopCheckBox.Checked = My.Settings.VideoOnTop
        DataMonitor.LineBreakBeforeCharacterText.Text = My.Settings.LineBreakBeforeChar
        DataMonitor.LineBreakAfterCharacterText.Text = My.Settings.LineBreakAfterChar
        DataMonitor.DisplayASCIICheck.Checked = My.Settings.CaptureinASCII
        DataMonitor.TimeStampCheck.Checked = My.Settings.TimeStampData
        DataMonitor.CommsTimeCheck.Checked = My.Settings.NewMessage50ms


        ' A saved serial port is selected only if it still appears in the freshly refreshed list.
        ' If it has gone, the selection stays as it was. A saved "IP" choice selects "Close"
        ' instead, because the IP link is not reopened automatically.
        If My.Settings.CommPort <> "IP" Then
            For Each Entry As String In CommPortList.Items
                If Entry = My.Settings.CommPort Then
                    CommPortList.SelectedItem = My.Settings.CommPort
                End If
            Next
        Else
            CommPortList.SelectedItem = "Close"
        End If

        ' Runs after the password boxes have been filled from the settings.
        SetAdvancedAccess()

        ProtocolList.SelectedItem = My.Settings.Protocol
        CamsetBaudRateList.SelectedItem = My.Settings.BaudRate


        SwitchActiveForm(Pages.PTZ)

        ' Loaded after the MOT filename was set earlier in this method.
        MICProgrammer.LoadDefaultMICFile()

        UniversalCamsetBooted = True

    End Sub

    ''' <summary>
    ''' Keeps the searching dialog centred on the form while it is shown. Example: a form at X=100
    ''' with width 800 and a dialog 200 wide gives 100 + 400 − 100 = 400. The halves are Doubles and
    ''' are rounded to Integers when the Point is built.
    ''' </summary>
    Private Sub Camset_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move

        If SearchingIPDevicesOnDisplay = True Then
            Searching_IP_Devices.Location = New System.Drawing.Point(Me.Width / 2 + Me.Location.X - Searching_IP_Devices.Width / 2, Me.Height / 2 + Me.Location.Y - Searching_IP_Devices.Height / 2)
        End If

    End Sub

    ''' <summary>
    ''' Only numeric text is stored, so typing "12" saves 12, while an empty box or "1a" saves
    ''' nothing and keeps the last good value. Each accepted change is written to disk immediately.
    ''' </summary>
    Private Sub CurrentAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentAddress.TextChanged

        If IsNumeric(CurrentAddress.Text) = True Then
            My.Settings.MICAddress = Val(CurrentAddress.Text)
            My.Settings.Save()
        End If

    End Sub

    ''' <summary>
    ''' The video stream is opened only in IP mode (3), using the address shown in
    ''' CurrentIPAddressText. Otherwise the click does nothing.
    ''' </summary>
    Private Sub ShowVideoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowVideoButton.Click

        If CommsConnection = 3 Then
            Video.ConnectVideoStream(CurrentIPAddressText.Text)
            Video.Show()
        End If

    End Sub

    Private Sub UniversalCamsetHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UniversalCamsetHelpToolStripMenuItem.Click

        Dim StartProcInfo As New System.Diagnostics.ProcessStartInfo()
        ' The path is built with a backslash. On Unix the backslashes become slashes, so
        ' "/opt/camset\Camset Help.chm" becomes "/opt/camset/Camset Help.chm". It is wrapped in
        ' quotes because the file name contains a space.
        StartProcInfo.FileName = RootDir & "\Camset Help.chm"
        StartProcInfo.UseShellExecute = True
        ' Mono's shell start opens no document, so on Linux the file is handed to xdg-open instead.
        If Environment.OSVersion.Platform = PlatformID.Unix Then StartProcInfo.Arguments = """" & StartProcInfo.FileName.Replace("\", "/") & """" : StartProcInfo.FileName = "xdg-open"
        Process.Start(StartProcInfo)

    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click

        ' Process.Start hands the address to the shell, which opens it in the default browser. Mono's
        ' shell start does not, so on Linux the address is handed to xdg-open.
        Dim UpdatesAddress As String = "http://products.vendor.example/camset/updates"
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", UpdatesAddress) Else Process.Start(UpdatesAddress)

    End Sub

    Private Sub RunSelfDiagnosisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunSelfDiagnosisToolStripMenuItem.Click

        Protocol.SelfDiagnosis()

    End Sub

    Private Sub ShowBootMessageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowBootMessageToolStripMenuItem.Click

        Protocol.ShowBootMessage()

    End Sub

    Private Sub BootSetupMenuExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BootSetupMenuExplorerToolStripMenuItem.Click

        ' Incoming data is redirected to the setup menu before the port is reopened at 9600 baud,
        ' odd parity, 8 data bits and 1 stop bit, so the first bytes already reach the explorer.
        ' ShowDialog blocks until the explorer closes.
        Me.Enabled = False
        IncomingDataFor = SetupMenuReceive
        SetupCommPort(9600, IO.Ports.Parity.Odd, 8, 1)
        Setup_Menu_Explorer.ShowDialog()
        Me.Enabled = True
        ' Routing goes back to the protocol receiver, and the protocol page is set up again over
        ' the port that was reconfigured for the explorer.
        IncomingDataFor = ProtocolClassReceive
        Protocol.SetupForm()

    End Sub

    Private Sub PTZControlsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTZControlsToolStripMenuItem.Click

        SwitchActiveForm(Pages.PTZ)

    End Sub

    Private Sub PresetsAndToursToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SwitchActiveForm(Pages.PresetsAndTours)

    End Sub

    Private Sub AboutContactToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutContactToolStripMenuItem.Click

        SwitchActiveForm(Pages.AboutAndContact)

    End Sub

    Private Sub ResetUniversalCamSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetUniversalCamSetToolStripMenuItem.Click

        ' Closing the box without choosing also counts as Cancel, so only an explicit OK
        ' continues.
        Dim ClickedButton As Microsoft.VisualBasic.MsgBoxResult = MsgBox("This will reset Camset back to the state it is when opened.  Any current settings or selected options will be cleared." & vbNewLine & "" & vbNewLine & "Are you sure you want to continue?", MsgBoxStyle.OkCancel, "Info")

        If ClickedButton = vbCancel Then Exit Sub

        ResetAllControls()
        Protocol.SetupForm()
        ' Setting the address to "1" fires CurrentAddress_TextChanged, so 1 also becomes the saved
        ' address.
        CurrentAddress.Text = "1"

    End Sub

    Private Sub ResetMICToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetMICToolStripMenuItem.Click

        Dim ClickedButton As Microsoft.VisualBasic.MsgBoxResult = MsgBox("This will reboot the MIC which will take approx. 15 seconds.  Are you sure you want to continue?", MsgBoxStyle.OkCancel, "Info")

        ' The reboot command is sent only after OK. Cancel or closing the box leaves the unit
        ' untouched.
        If ClickedButton = vbCancel Then Exit Sub

        Protocol.ResetMic()

    End Sub

    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click

        SwitchActiveForm(Pages.Preferences)

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Me.Close()

    End Sub

    Private Sub ProgramMICToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramMICToolStripMenuItem.Click

        SwitchActiveForm(Pages.ProgramMIC)

    End Sub

    ''' <summary>
    ''' The Handles clause connects this handler to the Presets and Tours menu item.
    ''' </summary>
    Private Sub PresetsAndToursToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PresetsAndToursToolStripMenuItem.Click

        SwitchActiveForm(Pages.PresetsAndTours)

    End Sub

    ''' <summary>
    ''' Quick Start opens the same PTZ page as the PTZ Controls item.
    ''' </summary>
    Private Sub QuickStartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickStartToolStripMenuItem.Click

        SwitchActiveForm(Pages.PTZ)

    End Sub

    Private Sub GeneralControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralControlToolStripMenuItem.Click

        SwitchActiveForm(Pages.GeneralControl)

    End Sub

    Private Sub CameraModuleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CameraModuleToolStripMenuItem.Click

        SwitchActiveForm(Pages.CameraModule)

    End Sub

    Private Sub IRLowlightSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IRLowlightSettingsToolStripMenuItem.Click

        SwitchActiveForm(Pages.IRLowlight)

    End Sub

    Private Sub AlarmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlarmToolStripMenuItem.Click

        SwitchActiveForm(Pages.Alarm)

    End Sub

    Private Sub PrivacyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivacyToolStripMenuItem.Click

        SwitchActiveForm(Pages.Privacy)

    End Sub


    Private Sub CaptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaptionsToolStripMenuItem.Click

        SwitchActiveForm(Pages.Captions)

    End Sub

    Private Sub ThermalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThermalToolStripMenuItem.Click

        SwitchActiveForm(Pages.Thermal)

    End Sub

    Private Sub SonySetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SonySetToolStripMenuItem.Click

        SwitchActiveForm(Pages.SonySet)

    End Sub

    Private Sub SerialNumberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialNumberToolStripMenuItem.Click

        SwitchActiveForm(Pages.UnitSerialNumber)

    End Sub

    Private Sub BrushedMotorParametersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrushedMotorParametersToolStripMenuItem.Click

        SwitchActiveForm(Pages.BrushedMotorsPage)

    End Sub

    Private Sub DefaultLoaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultLoaderToolStripMenuItem.Click

        SwitchActiveForm(Pages.DefaultLoader)

    End Sub

    Private Sub ReMapPelcoAuxiliaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReMapPelcoAuxiliaryToolStripMenuItem.Click

        SwitchActiveForm(Pages.ReMapPelcoAux)

    End Sub

    Private Sub CommunicationsTestingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommunicationsTestingToolStripMenuItem.Click

        SwitchActiveForm(Pages.CommsTest)

    End Sub

    Private Sub DataMonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataMonitorToolStripMenuItem.Click

        SwitchActiveForm(Pages.DataMon)

    End Sub

    Private Sub MotorTestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestToolStripMenuItem.Click

        SwitchActiveForm(Pages.PotTest)

    End Sub

    Private Sub RotationalAnalyserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotationalAnalyserToolStripMenuItem.Click

        SwitchActiveForm(Pages.RotationalAnalyser)

    End Sub


    Private Sub MICStatisticsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MICStatisticsToolStripMenuItem.Click

        SwitchActiveForm(Pages.Temperature)

    End Sub

    Private Sub Privacy3CalibrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy3CalibrationToolStripMenuItem.Click

        SwitchActiveForm(Pages.Privacy3Calibration)

    End Sub

    Private Sub Privacy4CalibrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Privacy4CalibrationToolStripMenuItem.Click

        SwitchActiveForm(Pages.Privacy4Calibration)

    End Sub

    Private Sub SendCustomCommandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendCustomCommandToolStripMenuItem.Click

        SwitchActiveForm(Pages.CustomCommand)

    End Sub

    Private Sub EEPROMCopierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EEPROMCopierToolStripMenuItem.Click

        SwitchActiveForm(Pages.EEPROMCopier)

    End Sub

    ''' <summary>
    ''' Same numeric guard as the address box, but the site is stored as the text itself rather than
    ''' through Val, so a value like "007" is kept as typed.
    ''' </summary>
    Private Sub SiteText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SiteText.TextChanged

        If IsNumeric(SiteText.Text) = True Then
            My.Settings.MICSite = SiteText.Text
            My.Settings.Save()
        End If

    End Sub


    ''' <summary>
    ''' Hover colouring for the File heading, repeated for each heading below. The text is black
    ''' while the mouse is over it or its drop-down is open, and white only when neither holds.
    ''' Example: hover sets MouseOver; a click opens the drop-down; moving into the items fires
    ''' MouseLeave, but DropDown keeps the text black until the drop-down closes.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpened

        FileToolStripMenuItem.ForeColor = Color.Black
        FileToolStrip.DropDown = True

    End Sub

    ''' <summary>
    ''' Closing turns the text white only if the mouse is no longer over the heading. Otherwise the
    ''' next MouseLeave does it.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownClosed

        If FileToolStrip.MouseOver = False Then FileToolStripMenuItem.ForeColor = Color.White
        FileToolStrip.DropDown = False

    End Sub

    ''' <summary>
    ''' Entering always turns the text black, whatever the drop-down state.
    ''' </summary>
    Private Sub FileToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.MouseEnter

        FileToolStripMenuItem.ForeColor = Color.Black
        FileToolStrip.MouseOver = True

    End Sub

    ''' <summary>
    ''' Leaving while the drop-down is still open keeps the text black. DropDownClosed handles the
    ''' change back to white.
    ''' </summary>
    Private Sub FileToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.MouseLeave

        If FileToolStrip.DropDown = False Then FileToolStripMenuItem.ForeColor = Color.White
        FileToolStrip.MouseOver = False

    End Sub

    ''' <summary>
    ''' Same two-flag hover colouring for the Standard Controls heading.
    ''' </summary>
    Private Sub StandardControlsToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandardControlsToolStripMenuItem.DropDownOpened

        StandardControlsToolStripMenuItem.ForeColor = Color.Black
        StandardControlsToolStrip.DropDown = True

    End Sub

    Private Sub StandardControlsToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandardControlsToolStripMenuItem.DropDownClosed

        ' Turns white here only if the pointer has already left the heading.
        If StandardControlsToolStrip.MouseOver = False Then StandardControlsToolStripMenuItem.ForeColor = Color.White
        StandardControlsToolStrip.DropDown = False

    End Sub

    Private Sub StandardControlsToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandardControlsToolStripMenuItem.MouseEnter

        StandardControlsToolStripMenuItem.ForeColor = Color.Black
        StandardControlsToolStrip.MouseOver = True

    End Sub

    Private Sub StandardControlsToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StandardControlsToolStripMenuItem.MouseLeave

        ' Stays black while the drop-down is open.
        If StandardControlsToolStrip.DropDown = False Then StandardControlsToolStripMenuItem.ForeColor = Color.White
        StandardControlsToolStrip.MouseOver = False

    End Sub

    ''' <summary>
    ''' Same two-flag hover colouring for the Setups heading.
    ''' </summary>
    Private Sub SetupsToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupsToolStripMenuItem.DropDownOpened

        SetupsToolStripMenuItem.ForeColor = Color.Black
        SetupsToolStrip.DropDown = True

    End Sub

    Private Sub SetupsToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupsToolStripMenuItem.DropDownClosed

        ' Turns white here only if the pointer has already left the heading.
        If SetupsToolStrip.MouseOver = False Then SetupsToolStripMenuItem.ForeColor = Color.White
        SetupsToolStrip.DropDown = False

    End Sub

    Private Sub SetupsToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupsToolStripMenuItem.MouseEnter

        SetupsToolStripMenuItem.ForeColor = Color.Black
        SetupsToolStrip.MouseOver = True

    End Sub

    Private Sub SetupsToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupsToolStripMenuItem.MouseLeave

        ' Stays black while the drop-down is open.
        If SetupsToolStrip.DropDown = False Then SetupsToolStripMenuItem.ForeColor = Color.White
        SetupsToolStrip.MouseOver = False

    End Sub

    ''' <summary>
    ''' Same two-flag hover colouring for the Advanced Setups heading.
    ''' </summary>
    Private Sub AdvancedSetupsToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedSetupsToolStripMenuItem.DropDownOpened

        AdvancedSetupsToolStripMenuItem.ForeColor = Color.Black
        AdvancedSetupsToolStrip.DropDown = True

    End Sub

    Private Sub AdvancedSetupsToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedSetupsToolStripMenuItem.DropDownClosed

        ' Turns white here only if the pointer has already left the heading.
        If AdvancedSetupsToolStrip.MouseOver = False Then AdvancedSetupsToolStripMenuItem.ForeColor = Color.White
        AdvancedSetupsToolStrip.DropDown = False

    End Sub

    Private Sub AdvancedSetupsToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedSetupsToolStripMenuItem.MouseEnter

        AdvancedSetupsToolStripMenuItem.ForeColor = Color.Black
        AdvancedSetupsToolStrip.MouseOver = True

    End Sub

    Private Sub AdvancedSetupsToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedSetupsToolStripMenuItem.MouseLeave

        ' Stays black while the drop-down is open.
        If AdvancedSetupsToolStrip.DropDown = False Then AdvancedSetupsToolStripMenuItem.ForeColor = Color.White
        AdvancedSetupsToolStrip.MouseOver = False

    End Sub

    ''' <summary>
    ''' Same two-flag hover colouring for the Diagnostics heading.
    ''' </summary>
    Private Sub DiagnosticsToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiagnosticsToolStripMenuItem.DropDownOpened

        DiagnosticsToolStripMenuItem.ForeColor = Color.Black
        DiagnosticsToolStrip.DropDown = True

    End Sub

    Private Sub DiagnosticsToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiagnosticsToolStripMenuItem.DropDownClosed

        ' Turns white here only if the pointer has already left the heading.
        If DiagnosticsToolStrip.MouseOver = False Then DiagnosticsToolStripMenuItem.ForeColor = Color.White
        DiagnosticsToolStrip.DropDown = False

    End Sub

    Private Sub DiagnosticsToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiagnosticsToolStripMenuItem.MouseEnter

        DiagnosticsToolStripMenuItem.ForeColor = Color.Black
        DiagnosticsToolStrip.MouseOver = True

    End Sub

    Private Sub DiagnosticsToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiagnosticsToolStripMenuItem.MouseLeave

        ' Stays black while the drop-down is open.
        If DiagnosticsToolStrip.DropDown = False Then DiagnosticsToolStripMenuItem.ForeColor = Color.White
        DiagnosticsToolStrip.MouseOver = False

    End Sub

    ''' <summary>
    ''' Same two-flag hover colouring for the Help heading, the last of the six.
    ''' </summary>
    Private Sub HelpToolStripMenuItem_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.DropDownOpened

        HelpToolStripMenuItem.ForeColor = Color.Black
        HelpToolStrip.DropDown = True

    End Sub

    Private Sub HelpToolStripMenuItem_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.DropDownClosed

        ' Turns white here only if the pointer has already left the heading.
        If HelpToolStrip.MouseOver = False Then HelpToolStripMenuItem.ForeColor = Color.White
        HelpToolStrip.DropDown = False

    End Sub

    Private Sub HelpToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.MouseEnter

        HelpToolStripMenuItem.ForeColor = Color.Black
        HelpToolStrip.MouseOver = True

    End Sub

    Private Sub HelpToolStripMenuItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.MouseLeave

        ' Stays black while the drop-down is open. MouseOver is cleared either way, so a later
        ' close can turn the text white.
        If HelpToolStrip.DropDown = False Then HelpToolStripMenuItem.ForeColor = Color.White
        HelpToolStrip.MouseOver = False

    End Sub

End Class
