' Runs the main window's page switching and keyboard control: one page form at a time is embedded
' in CamsetActivePanel, and the shared PTZControls (plus PrivacyDirectCommands on the privacy
' calibration pages) is moved into whichever page has a panel for it. Key-down and key-up events
' become calls on Protocol: camera movement, aux, preset and speed commands, or pot-test control
' codes while RunPotTest is set. Multi-digit presets are typed by holding Ctrl or Alt and pressing
' numpad digits. StoreKeys and KeyedPresetNumber carry the number from DecodeKeyDownEvent to
' DecodeKeyUpEvent, and PreFilterMessage keeps the menu out of that sequence. The chosen protocol,
' port and comms options are saved to My.Settings, and the port list is rebuilt from the serial
' ports each time it is clicked.
Partial Public Class Camset
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Target of every camera and pot-test command sent by the key handlers below, which call it
    ''' directly, so it must be set before any key reaches them.
    ''' </summary>
    Public Protocol As Control
    ''' <summary>
    ''' When True, movement keys drive the pot test through Protocol.SetPotTestControl instead of
    ''' moving the camera; SwitchActiveForm clears it whenever the pot test page is left.
    ''' </summary>
    Public RunPotTest As Boolean
    ''' <summary>
    ''' Preset number built from numpad digits while Ctrl or Alt is held; it is sent and reset to 0
    ''' when that key is released, and 0 means nothing usable was typed.
    ''' </summary>
    Private KeyedPresetNumber As Integer
    ''' <summary>
    ''' Values written to My.Settings.CommsMode by UpdateUCSetupFile; a mode that is neither
    ''' four-wire nor half-duplex is saved as TwoWire.
    ''' </summary>
    Public Const FourWire As Integer = 0
    Public Const HalfDuplex As Integer = 1

    ''' <summary>
    ''' Pages are single form instances that are reparented rather than recreated, so a page keeps
    ''' its control state between visits. The page named by CurrentForm is taken out of the panel
    ''' first, then NewForm is embedded. A value matching no case removes or adds nothing, yet
    ''' CurrentForm is still set to NewForm at the end.
    ''' </summary>
    Public Sub SwitchActiveForm(ByVal NewForm As Integer)

        Select Case CurrentForm
            Case FormAboutContact
                CamsetActivePanel.Controls.Remove(AboutContact)
            Case FormAuxQuickStart
                CamsetActivePanel.Controls.Remove(AuxQuickStart)
            Case FormBrushedMotorParams
                CamsetActivePanel.Controls.Remove(BrushedMotorParams)
            Case FormCamsetSettings
                CamsetActivePanel.Controls.Remove(CamsetSettings)
            Case FormCommsTesting
                CamsetActivePanel.Controls.Remove(CommsTesting)
            Case FormDataMonitor
                CamsetActivePanel.Controls.Remove(DataMonitor)
            Case FormDefaultLoader
                CamsetActivePanel.Controls.Remove(DefaultLoader)
            Case FormDirectCommand
                CamsetActivePanel.Controls.Remove(DirectCommand)
            Case FormEEPROMLoader
                CamsetActivePanel.Controls.Remove(EEPROMCopier)
            Case FormMICProgrammer
                CamsetActivePanel.Controls.Remove(MICProgrammer)
            Case FormPotTestMain
                ' Leaving the pot test page also turns off pot-test key routing, so the arrow keys
                ' go back to moving the camera.
                RunPotTest = False
                CamsetActivePanel.Controls.Remove(MotorTestMain)
            Case FormPresetsTours
                CamsetActivePanel.Controls.Remove(PresetsTours)
            Case FormPrivacy3Calibration
                CamsetActivePanel.Controls.Remove(Privacy3Calibration)
            Case FormPrivacy4Calibration
                CamsetActivePanel.Controls.Remove(Privacy4Calibration)
            Case FormReMapPelcoAux
                CamsetActivePanel.Controls.Remove(ReMapPelcoAux)
            Case FormRotationAnalyser
                CamsetActivePanel.Controls.Remove(RotationAnalyser)
            Case FormSettingsAlarm
                CamsetActivePanel.Controls.Remove(SettingsAlarm)
            Case FormSettingsCamera
                CamsetActivePanel.Controls.Remove(SettingsCamera)
            Case FormSettingsCaptions
                CamsetActivePanel.Controls.Remove(SettingsCaptions)
            Case FormSettingsControl
                CamsetActivePanel.Controls.Remove(SettingsControl)
            Case FormSettingsIRLowlight
                CamsetActivePanel.Controls.Remove(SettingsIRLowlight)
            Case FormSettingsPrivacy
                CamsetActivePanel.Controls.Remove(SettingsPrivacy)
            Case FormSettingsSerialNumber
                CamsetActivePanel.Controls.Remove(SettingsSerialNumber)
            Case FormSettingsSonySet
                CamsetActivePanel.Controls.Remove(SettingsSonySet)
            Case FormSettingsThermal
                CamsetActivePanel.Controls.Remove(SettingsThermal)
            Case FormSetupMenuExplorer
                CamsetActivePanel.Controls.Remove(Setup_Menu_Explorer)
            Case FormTemperatureTimers
                CamsetActivePanel.Controls.Remove(TemperatureTimers)
        End Select

        Select Case NewForm
            Case FormAboutContact
                ' A Form must have TopLevel set to False before it can be added to another
                ' control's Controls collection, otherwise WinForms throws; every page below
                ' follows the same set, add, show order.
                AboutContact.TopLevel = False
                CamsetActivePanel.Controls.Add(AboutContact)
                AboutContact.Show()
            Case FormAuxQuickStart
                AuxQuickStart.TopLevel = False
                CamsetActivePanel.Controls.Add(AuxQuickStart)
                AuxQuickStart.Show()
                ' PTZControls is one instance shared by several pages; adding it to this page's
                ' PTZPanel takes it out of whichever page held it before, since a control has only
                ' one parent.
                PTZControls.TopLevel = False
                AuxQuickStart.PTZPanel.Controls.Add(PTZControls)
                PTZControls.Show()
                AuxQuickStart.DesignQuickStartControls(1)
            Case FormBrushedMotorParams
                BrushedMotorParams.TopLevel = False
                CamsetActivePanel.Controls.Add(BrushedMotorParams)
                BrushedMotorParams.Show()
            Case FormCamsetSettings
                CamsetSettings.TopLevel = False
                CamsetActivePanel.Controls.Add(CamsetSettings)
                CamsetSettings.Show()
            Case FormCommsTesting
                CommsTesting.TopLevel = False
                CamsetActivePanel.Controls.Add(CommsTesting)
                CommsTesting.Show()
            Case FormDataMonitor
                DataMonitor.TopLevel = False
                CamsetActivePanel.Controls.Add(DataMonitor)
                DataMonitor.Show()
            Case FormDefaultLoader
                DefaultLoader.TopLevel = False
                CamsetActivePanel.Controls.Add(DefaultLoader)
                DefaultLoader.Show()
            Case FormDirectCommand
                DirectCommand.TopLevel = False
                CamsetActivePanel.Controls.Add(DirectCommand)
                DirectCommand.Show()
            Case FormEEPROMLoader
                EEPROMCopier.TopLevel = False
                CamsetActivePanel.Controls.Add(EEPROMCopier)
                EEPROMCopier.Show()
            Case FormMICProgrammer
                MICProgrammer.TopLevel = False
                CamsetActivePanel.Controls.Add(MICProgrammer)
                MICProgrammer.Show()
            Case FormPotTestMain
                MotorTestMain.TopLevel = False
                CamsetActivePanel.Controls.Add(MotorTestMain)
                MotorTestMain.Show()
            Case FormPresetsTours
                PresetsTours.TopLevel = False
                CamsetActivePanel.Controls.Add(PresetsTours)
                PresetsTours.Show()
                PTZControls.TopLevel = False
                PresetsTours.PTZPanel.Controls.Add(PTZControls)
                PTZControls.Show()
            Case FormPrivacy3Calibration
                Privacy3Calibration.TopLevel = False
                CamsetActivePanel.Controls.Add(Privacy3Calibration)
                Privacy3Calibration.Show()
                PTZControls.TopLevel = False
                Privacy3Calibration.PTZPanel.Controls.Add(PTZControls)
                PTZControls.Show()
                ' Both privacy calibration pages share PrivacyDirectCommands the same way they
                ' share PTZControls.
                PrivacyDirectCommands.TopLevel = False
                Privacy3Calibration.DirectCommandPanel.Controls.Add(PrivacyDirectCommands)
                PrivacyDirectCommands.Show()
            Case FormPrivacy4Calibration
                Privacy4Calibration.TopLevel = False
                CamsetActivePanel.Controls.Add(Privacy4Calibration)
                Privacy4Calibration.Show()
                PTZControls.TopLevel = False
                Privacy4Calibration.PTZPanel.Controls.Add(PTZControls)
                PTZControls.Show()
                PrivacyDirectCommands.TopLevel = False
                Privacy4Calibration.DirectCommandPanel.Controls.Add(PrivacyDirectCommands)
                PrivacyDirectCommands.Show()
            Case FormReMapPelcoAux
                ReMapPelcoAux.TopLevel = False
                CamsetActivePanel.Controls.Add(ReMapPelcoAux)
                ReMapPelcoAux.Show()
            Case FormRotationAnalyser
                RotationAnalyser.TopLevel = False
                CamsetActivePanel.Controls.Add(RotationAnalyser)
                RotationAnalyser.Show()
            Case FormSettingsAlarm
                SettingsAlarm.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsAlarm)
                SettingsAlarm.Show()
                PTZControls.TopLevel = False
                SettingsAlarm.PTZPanel.Controls.Add(PTZControls)
                PTZControls.Show()
            Case FormSettingsCamera
                SettingsCamera.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsCamera)
                SettingsCamera.Show()
            Case FormSettingsCaptions
                SettingsCaptions.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsCaptions)
                SettingsCaptions.Show()
            Case FormSettingsControl
                SettingsControl.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsControl)
                SettingsControl.Show()
                PTZControls.TopLevel = False
                SettingsControl.PTZPanel.Controls.Add(PTZControls)
                PTZControls.Show()
            Case FormSettingsIRLowlight
                SettingsIRLowlight.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsIRLowlight)
                SettingsIRLowlight.Show()
            Case FormSettingsPrivacy
                SettingsPrivacy.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsPrivacy)
                SettingsPrivacy.Show()
                PTZControls.TopLevel = False
                SettingsPrivacy.PTZPanel.Controls.Add(PTZControls)
                PTZControls.Show()
            Case FormSettingsSerialNumber
                SettingsSerialNumber.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsSerialNumber)
                SettingsSerialNumber.Show()
            Case FormSettingsSonySet
                SettingsSonySet.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsSonySet)
                SettingsSonySet.Show()
            Case FormSettingsThermal
                SettingsThermal.TopLevel = False
                CamsetActivePanel.Controls.Add(SettingsThermal)
                SettingsThermal.Show()
            Case FormSetupMenuExplorer
                Setup_Menu_Explorer.TopLevel = False
                CamsetActivePanel.Controls.Add(Setup_Menu_Explorer)
                Setup_Menu_Explorer.Show()
            Case FormTemperatureTimers
                TemperatureTimers.TopLevel = False
                CamsetActivePanel.Controls.Add(TemperatureTimers)
                TemperatureTimers.Show()
        End Select

        ' Recorded last so the next call knows which page to remove.
        CurrentForm = NewForm

    End Sub

    ' CLOSE CAMSET
    Private Sub Camset_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Answer As MsgBoxResult

        ' Only the IP connection gets a prompt. Either answer ends at the End statement, so
        ' closing cannot be cancelled here; Yes only disconnects first.
        If CommPortList.SelectedItem = "IP" Then
            Answer = MsgBox("An IP device is currently in use.  Exiting without disconnecting the device can resut in the Port Settings being set to Transparent." & vbNewLine & vbNewLine & "Would you like to disconnect before closing?", MsgBoxStyle.YesNo, "IP Information")
            If Answer = MsgBoxResult.Yes Then
                DisconnectAnIPDevice()
            End If
        End If

        End

    End Sub

    ''' <summary>
    ''' Reached from Camset_KeyDown with the raw Keys value. A key is acted on only while KeyAllowed
    ''' is True, and each accepted key clears it and starts KeyboardControlTimer, so auto-repeat is
    ''' ignored until KeyAllowed is True again. Codes follow System.Windows.Forms.Keys: 17 is
    ''' Control, 18 is Menu (Alt), 96 to 105 are NumPad0 to NumPad9 and 49 to 57 are the top-row
    ''' digits 1 to 9.
    ''' </summary>
    Public Sub DecodeKeyDownEvent(ByVal Key As Integer, ByVal Shift As Boolean)
        Dim Answer As MsgBoxResult

        If KeyAllowed Then
            KeyAllowed = False
            KeyboardControlTimer.Enabled = True
            ' RunPotTest selects the camera key map or the pot-test map, where the movement pairs
            ' send SetPotTestControl codes 1 up, 2 down, 3 left, 4 right and 5 stop. The speed
            ' keys below sit outside this If and work in both modes.
            If RunPotTest = False Then
                ' Pressing Ctrl or Alt starts preset entry; the number is sent only when that key
                ' is released, in DecodeKeyUpEvent.
                If Key = 17 Then StoreKeys = True 'CTRL KEY

                If Key = 18 Then StoreKeys = True 'ALT KEY

                If StoreKeys = True Then
                    ' Each numpad digit is appended in decimal: NumPad1 then NumPad2 gives 0*10+1
                    ' = 1, then 1*10+2 = 12. Every key, digit or not, leaves here while StoreKeys
                    ' is set, so no movement or speed command runs during entry.
                    If Key >= 96 And Key <= 105 Then
                        KeyedPresetNumber = (KeyedPresetNumber * 10) + (Key - 96)
                    End If
                    Exit Sub
                End If

                ' Each movement pair is a numpad key and a letter (G, J, B, Y for left, right,
                ' down, up), and the speed sent is the shared speed track bar's current value.
                If Key = 100 Or Key = 71 Then Protocol.Left(PTZControls.SpeedTrackBar.Value) 'Left Arrow
                If Key = 102 Or Key = 74 Then Protocol.Right(PTZControls.SpeedTrackBar.Value) 'Right Arrow
                If Key = 98 Or Key = 66 Then Protocol.Down(PTZControls.SpeedTrackBar.Value) 'Down Arrow
                If Key = 104 Or Key = 89 Then Protocol.Up(PTZControls.SpeedTrackBar.Value) 'Up Arrow
                If Key = 103 Or Key = 84 Then Protocol.ZoomIn() 'Zoom In (Num 7)
                If Key = 105 Or Key = 85 Then Protocol.ZoomOut() 'Zoom Out (Num 9)
                If Key = 101 Or Key = 72 Then Protocol.StopMic() 'Stops all movement (Num 5)
                ' Opening the setup menu also passes 100 to UpdateSpeedTrackBars.
                If Key = 107 Or Key = 77 Then Protocol.DisplayMenu() : UpdateSpeedTrackBars(100) 'Display Setup Menu (Num +)
                If Key = 111 Or Key = 81 Then
                    ' The aux check boxes on AuxQuickStart are flipped before the aux command is
                    ' sent, so they follow the toggled state even when the key came from another
                    ' page.
                    If AuxQuickStart.WiperCheck.Checked = True Then AuxQuickStart.WiperCheck.Checked = False Else AuxQuickStart.WiperCheck.Checked = True
                    Protocol.Wiper()        'Aux Wiper (Num /)
                End If
                If Key = 106 Or Key = 87 Then
                    If AuxQuickStart.IRCheck.Checked = True Then AuxQuickStart.IRCheck.Checked = False Else AuxQuickStart.IRCheck.Checked = True
                    Protocol.IR()           'Aux IR (Num *)
                End If
                If Key = 109 Or Key = 69 Then
                    If AuxQuickStart.WasherCheck.Checked = True Then AuxQuickStart.WasherCheck.Checked = False Else AuxQuickStart.WasherCheck.Checked = True
                    Protocol.Washer() 'Aux Washer (Num -)
                End If

                'PRESET AND TOUR COMMANDS
                If Shift = True And Key >= 49 And Key <= 57 Then
                    ' A top-row digit maps to preset Key - 48, e.g. Shift+3 is code 51, preset 3;
                    ' Shift chooses learn rather than goto.
                    Protocol.LearnPreset(Key - 48) 'Learn preset
                    Exit Sub
                ElseIf Key >= 49 And Key <= 57 Then
                    Protocol.GotoPreset(Key - 48) 'Goto preset
                    Exit Sub
                End If

                ' Codes 88 (X) and 90 (Z) are tested only while StoreKeys is False, because any
                ' key pressed with Ctrl or Alt held has already left at the Exit Sub above.
                If Key = 88 Then Communications.ClearComms() 'Clear Comms (Ctrl + X)
                If Key = 90 Then
                    Answer = MsgBox("This will reset Camset back to the state it is when opened.  Any current settings or selected options will be cleared." & vbNewLine & vbNewLine & _
                        "Are you sure you want to continue?", MsgBoxStyle.OkCancel, "Info")
                    ' On Cancel nothing is reset; on OK the controls are reset before
                    ' Protocol.SetupForm runs.
                    If Answer = MsgBoxResult.Cancel Then Exit Sub
                    ResetAllControls()
                    Protocol.SetupForm()
                End If
                If Key = 110 Then Protocol.PrivacySetMaskPixel() 'Add Privacy Mask Pixel (Ctrl + N)

            Else
                'POT TEST CONTROLS
                If Key = 100 Or Key = 71 Then Protocol.SetPotTestControl(3) 'Left Arrow
                If Key = 102 Or Key = 74 Then Protocol.SetPotTestControl(4) 'Right Arrow
                If Key = 98 Or Key = 66 Then Protocol.SetPotTestControl(2) 'Down Arrow
                If Key = 104 Or Key = 89 Then Protocol.SetPotTestControl(1) 'Up Arrow
                If Key = 101 Or Key = 72 Then Protocol.SetPotTestControl(5) 'Stops all movement (Num 5)
            End If

            'ADJUST SPEED
            If Key = 99 Or Key = 190 Then 'Increase Speed (Num . or .)
                ' Speed steps by 10 and is capped at 100: 85 becomes 95, while 90 or more becomes
                ' 100. The new value is then passed to UpdateSpeedTrackBars.
                If PTZControls.SpeedTrackBar.Value < 90 Then
                    PTZControls.SpeedTrackBar.Value += 10
                Else
                    PTZControls.SpeedTrackBar.Value = 100
                End If
                UpdateSpeedTrackBars(PTZControls.SpeedTrackBar.Value)
            End If
            If Key = 97 Or Key = 188 Then 'Decrease Speed (Num 1 or ,)
                ' Steps down by 10 with a floor of 1, not 0: 15 becomes 5, while 10 or less
                ' becomes 1.
                If PTZControls.SpeedTrackBar.Value > 10 Then
                    PTZControls.SpeedTrackBar.Value -= 10
                Else
                    PTZControls.SpeedTrackBar.Value = 1
                End If
                UpdateSpeedTrackBars(PTZControls.SpeedTrackBar.Value)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Not gated by KeyAllowed, so every release is handled even when its key-down was ignored. The
    ''' TextBox check matters for calls from PreFilterMessage, which skip Camset_KeyUp's filter;
    ''' Shift is unused here.
    ''' </summary>
    Public Sub DecodeKeyUpEvent(ByVal Key As Integer, ByVal Shift As Boolean)
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Then Exit Sub

        If RunPotTest = False Then
            'PRESET COMMANDS
            If Key = 17 Then 'Release of Ctrl Key
                ' A number of 0, from no digits or only NumPad0, sends nothing; either way the
                ' entry state is cleared for the next Ctrl or Alt press.
                If KeyedPresetNumber > 0 Then Protocol.LearnPreset(KeyedPresetNumber) ' Learn Preset
                StoreKeys = False
                KeyedPresetNumber = 0
            End If
            If Key = 18 Then 'Release of Alt Key
                If KeyedPresetNumber > 0 Then Protocol.GotoPreset(KeyedPresetNumber)
                StoreKeys = False
                KeyedPresetNumber = 0
            End If

            ' Unless latching is on, releasing a movement or zoom key sends StopMic, so the camera
            ' moves only while the key is held. With latching on, movement continues until Num 5
            ' or H sends StopMic.
            If AuxQuickStart.LatchPTZCheck.Checked = False Then
                If Key = 100 Or Key = 71 Then Protocol.StopMic() 'Left Arrow
                If Key = 102 Or Key = 74 Then Protocol.StopMic() 'Right Arrow
                If Key = 98 Or Key = 66 Then Protocol.StopMic() 'Down Arrow
                If Key = 104 Or Key = 89 Then Protocol.StopMic() 'Up Arrow
                If Key = 103 Or Key = 84 Then Protocol.StopMic() 'Zoom In (Num 7)
                If Key = 105 Or Key = 85 Then Protocol.StopMic() 'Zoom Out (Num 9)
            End If
        Else
            If AuxQuickStart.LatchPTZCheck.Checked = False Then
                ' The same release rule for the pot test, with code 5 as the stop.
                If Key = 100 Or Key = 71 Then Protocol.SetPotTestControl(5) 'Left Arrow
                If Key = 102 Or Key = 74 Then Protocol.SetPotTestControl(5) 'Right Arrow
                If Key = 98 Or Key = 66 Then Protocol.SetPotTestControl(5) 'Down Arrow
                If Key = 104 Or Key = 89 Then Protocol.SetPotTestControl(5) 'Up Arrow
                If Key = 101 Or Key = 72 Then Protocol.SetPotTestControl(5) 'Stops all movement (Num 5)
            End If
        End If
    End Sub

    Private Sub Camset_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' A focused TextBox, RichTextBox, ComboBox or Form as ActiveControl keeps its keys, so
        ' typing there never moves the camera. e.KeyCode carries no modifier flags, so Shift is
        ' passed separately.
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub

        DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    Private Sub Camset_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf Me.ActiveControl Is TextBox Or TypeOf Me.ActiveControl Is RichTextBox Or TypeOf Me.ActiveControl Is Form Or TypeOf Me.ActiveControl Is ComboBox Then Exit Sub

        DecodeKeyUpEvent(e.KeyCode, e.Shift)

    End Sub

    ''' <summary>
    ''' Under Mono only (Camset_Load adds it). Mono opens the menu on Alt with a key that is no
    ''' mnemonic and on the release of Alt, and the menu then keeps the keyboard. While Alt and
    ''' numpad digits choose a preset, the digits' characters are dropped and the release of Alt
    ''' goes to DecodeKeyUpEvent alone.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        ' Win32 message codes for a system key release and a system character.
        Const WM_SYSKEYUP As Integer = &H105
        Const WM_SYSCHAR As Integer = &H106

        ' Returning True drops the message before dispatch; only digit characters are dropped, and
        ' only while preset entry is active.
        If StoreKeys And m.Msg = WM_SYSCHAR Then Return Char.IsDigit(ChrW(m.WParam.ToInt32()))
        ' wParam 18 is VK_MENU, the Alt key. With no digits typed, the release is dispatched as
        ' usual.
        If StoreKeys And KeyedPresetNumber > 0 And m.Msg = WM_SYSKEYUP And m.WParam.ToInt32() = 18 Then
            DecodeKeyUpEvent(18, False)
            Return True
        End If
        Return False
    End Function

    'STORES LAST SETTINGS TO THE UNIVERSAL CAMSET SAVE FILE
    Public Sub UpdateUCSetupFile()
        ' Nothing is written until UniversalCamsetBooted is set.
        If Not UniversalCamsetBooted Then Exit Sub
        ' Connection settings are saved only when all four lists have a selection (Len of Nothing
        ' is 0); otherwise the stored values stay as they were, but the MOT file name is still
        ' saved below.
        If Len(ProtocolList.SelectedItem) > 0 And Len(CamsetBaudRateList.SelectedItem) > 0 And Len(MicModelList.SelectedItem) > 0 And Len(CommPortList.SelectedItem) > 0 Then
            My.Settings.Protocol = ProtocolList.SelectedItem
            My.Settings.BaudRate = CamsetBaudRateList.SelectedItem
            My.Settings.Model = MicModelList.SelectedItem
            My.Settings.CommPort = CommPortList.SelectedItem
            ' FourWire is tested first, so it wins if both boxes are checked; neither checked
            ' means TwoWire.
            If CamsetSettings.FourWire.Checked = True Then
                My.Settings.CommsMode = FourWire
            ElseIf CamsetSettings.HalfDuplex.Checked = True Then
                My.Settings.CommsMode = HalfDuplex
            Else
                My.Settings.CommsMode = TwoWire
            End If
            My.Settings.RTSEnabled = CamsetSettings.RTSCheck.Checked
            My.Settings.VideoOnTop = CamsetSettings.VideoAlwaysOnTopCheckBox.Checked
        End If
        My.Settings.MOTFile = MICProgrammer.GetMOTFilename
        My.Settings.Save()
    End Sub

    ' REFRESH COMMPORT LIST
    Private Sub CommPortList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CommPortList.Click
        ' Rebuilt on every click, so ports added since the last click appear; clearing the items
        ' also drops the current selection.
        RefreshCommPortList()
    End Sub

    Private Sub RefreshCommPortList()
        Dim PortName As String

        CommPortList.Items.Clear()

        For Each PortName In IO.Ports.SerialPort.GetPortNames
            CommPortList.Items.Add(PortName)
        Next

        ' Setting Sorted to True sorts the serial ports once; setting it back to False keeps that
        ' order but stops later additions being sorted in.
        CommPortList.Sorted = True
        CommPortList.Sorted = False

        ' Check for USB Devices
        D2XX_Unit_NET.Refresh_USB_DeviceList()

        ' IP and Close are added last, so they always end the list; Camset_FormClosing checks for
        ' the IP entry by this text.
        Me.CommPortList.Items.Add("IP")
        Me.CommPortList.Items.Add("Close")

    End Sub

End Class
