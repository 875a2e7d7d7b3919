' Controls a pan-tilt-zoom unit over a serial link with Pelco-D frames, implementing the program's
' Control interface. Commands are built as payload bytes in the shared Data field and handed to
' Send. Send adds the 255 sync byte, the address from Camset.CurrentAddress and a checksum,
' transmits through Communications, and then blocks in WaitForResponse. Incoming bytes reach
' ReceiveData one at a time; it sorts them into boot text or replies and builds the shared
' Response string, which WaitForResponse polls and the query methods then parse. Movement, zoom,
' focus and iris calls set persistent flag fields and rebuild a whole frame in ManualControl,
' while most unit settings are sent as store-preset frames using the preset numbers declared at
' the top. SetupForm enables or disables controls across the program's forms to match what this
' class supports.
Option Explicit On

Imports System.IO.Ports

Module Pelco_D_MIC_412_Module
    ''' <summary>
    ''' Implements the program's Control interface for this unit type. Members whose body is empty,
    ''' or holds only a remark, send nothing when called, and the empty Functions return their
    ''' type's default value. SetupForm disables many of the matching controls.
    ''' </summary>
    Public Class Pelco_D_MIC_412
        Implements Control

        'Constants
        Const MaxSpeed = 63
        ''' <summary>
        ''' Returned by MaxPreset as the highest user preset number. LearnPreset and GotoPreset
        ''' don't check against it, which is how the setting presets below, up to 255, get sent.
        ''' </summary>
        Const MaxPresetNo = 15

        ''' <summary>
        ''' States of the ReceiveData parser, kept in MessageType. In the Nothing state no message
        ''' is in progress: a byte is only remembered in PreviousByte until a byte following a
        ''' linefeed, or a 255, starts a Boot or Reply message.
        ''' </summary>
        Const MessageTypeNothing = 0
        Const MessageTypeBoot = 1 'After setting up comms
        Const MessageTypeReply = 2 'In reply to the 'X' command

        ''' <summary>
        ''' LearnHomePosition stores preset 1 with a literal rather than this constant, so changing
        ''' this value alone doesn't change what LearnHomePosition sends.
        ''' </summary>
        Const HOME_POSITION = 1

        ''' <summary>
        ''' Preset numbers for unit settings. Each is sent through LearnPreset as the last data byte
        ''' of a store-preset frame (command 0x03), the same frame used to store a position. Some
        ''' values are shared: 43 is both AUTO_ALARM_GOTO_PRESET and AUTOHOME_5M_PRESET.
        ''' </summary>
        Const WASHWIPE_PRESET = 42
        Const AUTO_ALARM_GOTO_PRESET = 43
        Const MULTI_ALARM_PRESET = 16
        Const FIND_END_STOPS = 45
        Const CAM_SCI_38k4_PRESET = 182
        Const CAM_SCI_96_PRESET = 184
        Const CAM_SCI_19k2_PRESET = 183
        Const VISCA_38k4_PRESET = 185
        Const VISCA_19k2_PRESET = 186
        Const VISCA_96_PRESET = 187
        ''' <summary>
        ''' Both flip constants are 30, so ImageFlipOn and ImageFlipOff send the same frame.
        ''' SetupForm matches this by hiding the Off radio and labelling the On radio "Toggle".
        ''' </summary>
        Const PICTURE_FLIP_MIRROR_ON_PRESET = 30
        Const PICTURE_FLIP_MIRROR_OFF_PRESET = 30
        ''' <summary>
        ''' Both tilt reverse constants are 29, so TiltReverseOn and TiltReverseOff send identical
        ''' frames. SetupForm hides TiltReverseOffRadio and labels the On radio "Toggle".
        ''' </summary>
        Const TILT_REVERSE_ON_PRESET = 29
        Const TILT_REVERSE_OFF_PRESET = 29
        Const PHOTOCELL_IR_ON_PRESET = 32
        Const PHOTOCELL_IR_OFF_PRESET = 33
        Const PAN_REVERSE_ON_PRESET = 80
        Const PAN_REVERSE_OFF_PRESET = 81
        Const AUTO_IR_ON_PRESET = 37
        Const AUTO_IR_OFF_PRESET = 38
        Const SOFTLIMIT_TOP_LEFT_PRESET = 88
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = 89
        Const NONDWELL_TOP_LEFT_PRESET = 90
        Const NONDWELL_BOTTOM_RIGHT_PRESET = 91
        Const AUTOHOME_PRESET1_PRESET = 34
        Const AUTOHOME_SEQUENCE_PRESET = 35 'tour 1
        Const AUTOHOME_OFF_PRESET = 36
        Const MULTI_ALARM_ON_PRESET = 82 'Should be turned off between setting positions
        Const MULTI_ALARM_OFF_PRESET = 83
        Const DIGITAL_ZOOM_DISABLE = 84
        Const DIGITAL_ZOOM_ENABLE = 85
        Const SET_TOUR1_PRESET = 50
        Const SET_TOUR6_PRESET = 55
        Const WASHWIPE_ON_PRESET = 78
        Const WASHWIPE_OFF_PRESET = 79

        ''' <summary>
        ''' Privacy commands occupy presets 61 to 75. PRIVACY_PRESET_START equals
        ''' PRIVACY_SET_CURSOR, PRIVACY_PRESET_END equals PRIVACY_SET_WHOLE, and each named command
        ''' in between is sent through LearnPreset by one of the Privacy methods.
        ''' </summary>
        Const PRIVACY_PRESET_START = 61
        Const PRIVACY_PRESET_END = 75
        Const PRIVACY_SET_WHOLE = 75 'For concealing whole screen
        Const PRIVACY_CLEAR_WHOLE = 74
        Const PRIVACY_UNCOVER_ALL = 73
        Const PRIVACY_REPLACE_ALL = 72
        Const PRIVACY_SHOW_STYLE = 71
        Const PRIVACY_HIDE_STYLE = 70
        Const PRIVACY_SET_STYLE = 69
        'PELCO-D Cannot read back screens
        Const PRIVACY_SET_CENTRAL = 68
        Const PRIVACY_CLEAR_CENTRAL = 67
        Const PRIVACY_SHOW_CURSOR = 66
        Const PRIVACY_HIDE_CURSOR = 65
        Const PRIVACY_SAVE_PARAMETER = 64
        Const PRIVACY_LOAD_PARAMETER = 63
        Const PRIVACY_INIT_PARAMETER = 62
        Const PRIVACY_SET_CURSOR = 61

        Const AUTO_ALARM_ON_PRESET = 56
        Const AUTO_ALARM_OFF_PRESET = 57
        Const AUTO_LOWLIGHT_ON_PRESET = 58
        Const AUTO_LOWLIGHT_OFF_PRESET = 59

        ''' <summary>
        ''' CallSonySetPreset recalls CAMERA_COMMAND_PRESET1 + (n - 1), so camera command presets
        ''' start at 240: n = 1 sends 240 and n = 3 sends 242.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 = 240
        Const CAMERA_COMMAND_PRESET10 = 250

        ''' <summary>
        ''' Value 255 also has two framing roles. Send puts Chr(RESET_PRESETS_PRESET) first as the
        ''' frame's sync byte, and ReceiveData starts a Reply when a 255 arrives with no message in
        ''' progress. Changing this constant changes the framing in both directions.
        ''' </summary>
        Const RESET_PRESETS_PRESET = 255

        Const SEQUENCE_RECORD_PRESET = 48 'All point added using GoToPreset command
        Const SEQUENCE_RECORD_STOP_PRESET = 49

        Const AUTOHOME_5M_PRESET = 43

        Const PTZ_SCALE_ON_PRESET = 86
        Const PTZ_SCALE_OFF_PRESET = 87

        Const REMAP_AN_AUX = 31

        Const ADDRESS_CHANGE_PRESET = 60 'Sets the address

        ''' <summary>
        ''' Presets SetMicComms sends to change the unit's baud rate. SetupForm offers the same
        ''' three rates for the PC port list.
        ''' </summary>
        Const BAUD_2400 = 28
        Const BAUD_4800 = 41
        Const BAUD_9600 = 40

        'Get MIC Status Constants
        Const GET_MIC_SETTINGS_AUTO_IRIS = 1
        Const GET_MIC_SETTINGS_AUTO_FOCUS = 2
        Const GET_MIC_SETTINGS_PTZ_SCALE = 4
        Const GET_MIC_SETTINGS_PAN_REVERSE = 8
        Const GET_MIC_SETTINGS_TILT_REVERSE = 16
        Const GET_MIC_SETTINGS_IMAGE_FLIP = 32
        Const GET_MIC_SETTINGS_WASHWIPE = 64
        Const GET_MIC_SETTINGS_AUTO_ALARM = 128

        ''' <summary>
        ''' Bit masks, one per reported setting. The first group (1 to 128) and this second group
        ''' reuse the same bit values, and GET_MIC_SETTINGS_HOME_TO_PRESET reuses 1 again, so each
        ''' group can only be tested against its own status byte.
        ''' </summary>
        Const GET_MIC_SETTINGS_MULTI_ALARM = 1
        Const GET_MIC_SETTINGS_PHOTOCELL = 2
        Const GET_MIC_SETTINGS_CAMERA_PWR_ON = 4
        Const GET_MIC_SETTINGS_DIGITAL_ZOOM = 8
        Const GET_MIC_SETTINGS_AUTOFLIP = 16
        Const GET_MIC_SETTINGS_AUTO_IR = 32
        Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = 64
        Const GET_MIC_SETTINGS_AUTOHOME = 128

        Const GET_MIC_SETTINGS_HOME_TO_PRESET = 1


        ''' <summary>
        ''' Scratch buffer that each command method fills with its payload before calling Send or
        ''' ThermalCommand. Send's parameter of the same name hides this field, so the sync byte,
        ''' address and checksum added there never end up back in it.
        ''' </summary>
        Dim Data As String

        Dim HexSpeed As String
        ''' <summary>
        ''' Speed percentages stored by Left/Right and Up/Down and converted by ScaleSpeed in
        ''' ManualControl. They keep their last value, so any later ManualControl call resends the
        ''' same speed for as long as that axis flag is on.
        ''' </summary>
        Dim PanSpeed, TiltSpeed As Integer
        ''' <summary>
        ''' Persistent movement and lens flags. ManualControl rebuilds the whole frame from them
        ''' every time, so a flag set by one call (for example TiltOn from Up) stays in every frame
        ''' until StopMic clears it.
        ''' </summary>
        Dim FocusFarBit, ZoomOn, ZoomOutBit, TiltOn, TiltDown, PanOn, PanRight, CloseIris, StopIris, FocusOn As Boolean

        'Global variables used in receiving and diagnosing responses
        Dim Response As String
        ''' <summary>
        ''' Last byte ReceiveData saw. A linefeed (10) here is what lets the next byte open a new
        ''' message.
        ''' </summary>
        Dim PreviousByte As Byte
        Dim MessageType As Byte
        Dim ReceiveCount As Integer 'Count how many characters received so far, used for boot message timeout
        ''' <summary>
        ''' Expected reply length while WaitForResponse is waiting, and 0 otherwise. While a Reply
        ''' is shorter than this, ReceiveData treats a linefeed as data rather than a terminator.
        ''' When it is 0, any linefeed ends the message.
        ''' </summary>
        Dim ResponseLength As Integer
        Dim ResponseSaved As Boolean

        ''' <summary>
        ''' Chooses what the next PotTest call does. 0 polls the readings; 1 to 9 run one movement
        ''' or preset command and then fall back to 0. It is set through SetPotTestControl.
        ''' </summary>
        Dim PotTestControl As Integer

        Dim CommsDirection As Byte = 2

        'Self Test Stuff
        Dim StartCommsSelection As Integer
        ''' <summary>
        ''' Set by CancelCommsTest and checked at each repetition of TestMicComms.
        ''' </summary>
        Dim TestCancelled As Boolean

        Dim XPos As Integer

        Dim Aux As Char

        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(1)
        End Sub

        ''' <summary>
        ''' Starts with StopIris set, so frames built by ManualControl carry no iris open or close
        ''' bits until IrisOpen or IrisClose clears it.
        ''' </summary>
        Public Sub New()
            StopIris = True
        End Sub

        ''' <summary>
        ''' No value is assigned, so callers get MICPosition's default value.
        ''' </summary>
        Public Function GetPosition() As MICPosition Implements Control.GetPosition
        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
        End Sub

        ''' <summary>
        ''' Sends a thermal camera command as two frames, each with command byte 'w' (0x77). The
        ''' first carries CommandByte and DataByte1; the second carries DataByte2 followed by zero.
        ''' Each frame waits for a 4-byte reply, and a failure on the first doesn't stop the second.
        ''' Example: ThermalCloseShutter sends payload 00 77 79 00, then 00 77 01 00.
        ''' </summary>
        Public Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)
            Data = vbNullChar & "w" & Chr(CommandByte) & Chr(DataByte1)
            Send(Data, 4)
            Data = vbNullChar & "w" & Chr(DataByte2) & vbNullChar
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Each call does one step, chosen by PotTestControl. In state 0 it polls the motor
        ''' readings and updates the running statistics, labels, XML log and graph. States 1 to 9
        ''' send a single movement or preset command and return to 0, so the next call polls again.
        ''' The running minimum, maximum and total values live on Camset and are not reset here.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest
            ' PanSpeed and TiltSpeed here are locals that hide the class fields of the same names.
            ' Displaying the reported speeds therefore never changes the speeds ManualControl
            ' sends.
            Dim PanPos, PanPWM, PanSpeed As Integer
            Dim TiltPos, TiltPWM, TiltSpeed As Integer
            Dim PSUReading As Integer
            Dim PSU As Single
            Select Case PotTestControl
                Case 0
                    ' Command byte '{' (0x7B) with zero data asks for the motor readings. Send
                    ' succeeds only if the reply is exactly 43 bytes long.
                    Data = vbNullChar & "{" & vbNullChar & vbNullChar
                    If Send(Data, 43) Then
                        ' The reply is ASCII hex text, and each field is four hex digits parsed
                        ' with Val("&H" & ...); for example "01F4" gives 500. Fields start at
                        ' character 12 (pan speed), 16 (pan PWM), 20 (pan position), 28 (tilt
                        ' speed), 32 (tilt PWM), 36 (tilt position) and 40 (supply reading).
                        PanPos = Val("&H" & Mid(Response, 20, 4))
                        ' Start positions 36, 28 and 40 are written as the constants
                        ' AUTOHOME_OFF_PRESET, BAUD_2400 and BAUD_9600, whose values are 36, 28
                        ' and 40. Editing those constants moves these offsets too.
                        TiltPos = Val("&H" & Mid(Response, AUTOHOME_OFF_PRESET, 4))
                        PanPWM = Val("&H" & Mid(Response, 16, 4))
                        TiltPWM = Val("&H" & Mid(Response, 32, 4))
                        PanSpeed = Val("&H" & Mid(Response, 12, 4))
                        TiltSpeed = Val("&H" & Mid(Response, BAUD_2400, 4))
                        PSUReading = Val("&H" & Mid(Response, BAUD_9600, 4))
                        ' Converts the raw supply reading to volts according to the control card
                        ' selected. With the 6E card radio checked, 1200 (hex 04B0) gives 1200 * 2
                        ' / 100 = 24.00 V. Otherwise 482 gives 482 * 0.04981, about 24.01 V.
                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
                            'This equates to the ratio for the 6-EControl Card
                            PSU = (PSUReading * 2) / 100
                        Else
                            PSU = PSUReading * 0.04981 'This equates to the ratio for the 6 Control Card
                        End If

                        ' The ranges only ever widen: a reading replaces the stored minimum or
                        ' maximum only when it lies outside it, so the starting values held on
                        ' Camset bound what is shown.
                        If PanPWM < Camset.MinPanPWM Then
                            Camset.MinPanPWM = PanPWM 'Check minimums
                        End If
                        If PanPWM > Camset.MaxPanPWM Then
                            Camset.MaxPanPWM = PanPWM 'Check maximums
                        End If

                        If TiltPWM < Camset.MinTiltPWM Then
                            Camset.MinTiltPWM = TiltPWM 'Check minimums
                        End If
                        If TiltPWM > Camset.MaxTiltPWM Then
                            Camset.MaxTiltPWM = TiltPWM 'Check maximums
                        End If

                        ' PWMCount is incremented before the averages are computed, so the
                        ' division never meets a zero count. Example: a pan total of 1500 after 3
                        ' readings gives an average of 500.
                        Camset.PotTestReading += 1
                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += PanPWM

                        Camset.TiltPWMTotal += TiltPWM

                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount


                        ' Format with an empty format string gives the plain general text of each
                        ' number.
                        MotorTestMain.PanPosLabel.Text = Format(PanPos, "")
                        MotorTestMain.PanPWMLabel.Text = Format(PanPWM, "")
                        MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed, "")

                        MotorTestMain.TiltPosLabel.Text = Format(TiltPos, "")
                        MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM, "")
                        MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed, "")

                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")

                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")

                        MotorTestMain.PSULevelLabel.Text = Format(PSU, "0.00") & " V"

                        ' The log and the graph get different counters: the XML record uses
                        ' PWMCount and the graph uses PotTestReading, both advanced together
                        ' above.
                        MotorTestMain.WritePotTestToXML(Camset.PWMCount, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSU)

                        MotorTestMain.PlotGraph(Camset.PotTestReading, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSU)
                    Else
                        Camset.Delay(500) 'allow for delay in mic response to slow speed commands
                        ' A failed or wrong-length reply is dropped after the pause, so partial
                        ' text doesn't linger in Response.
                        Response = ""
                    End If
                ' Movement states pass the motor test trackbar value as a percentage, which
                ' ScaleSpeed maps to 1..63. Because PotTestControl returns to 0 while the axis
                ' flag stays set, the movement keeps running as polling resumes, until state 5
                ' sends StopMic.
                Case 1
                    Up(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 2
                    Down(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 3
                    Left(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 4
                    Right(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 5
                    StopMic()
                    PotTestControl = 0
                Case 6
                    ' States 6 to 9 store (LearnPreset) or recall (GotoPreset) presets 1 and 2.
                    LearnPreset(1)
                    PotTestControl = 0
                Case 7
                    LearnPreset(2)
                    PotTestControl = 0
                Case 8
                    GotoPreset(1)
                    PotTestControl = 0
                Case 9
                    GotoPreset(2)
                    PotTestControl = 0
            End Select
        End Sub

        ''' <summary>
        ''' Runs once per received byte. It is the code here that appends to Response, which
        ''' WaitForResponse polls for its length. The order of steps matters: termination is checked
        ''' first, then a new message is classified from PreviousByte, then the byte is stored, and
        ''' PreviousByte is updated last.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            'This function receives one byte at a time, it concatenates the received data into a global 
            'variable 'Response' this global is reset when the terminate flag is detected, e.g. <cr>
            'Keeps a record on the global PreviousByte to allow the terminate condition to be detected
            'By examining the PreviousByte or the Receive or both the type of incoming message can be detected
            'and the number of incoming bytes can also be monitored to detect the end of a fixed length response (e.g. POS?)
            'The global variable MessageType records what sort of message is being returned and can contain 1 of
            '3 values: Nothing, Boot, Reply

            'To start with need to consider whether a message is in progress by interrogating the type and count
            Dim IDPosition As Integer = 0
            Dim Temp As String = ""
            ' Every byte goes to Communications.Receive as Utils.CharToHex of it before any
            ' classification, including bytes that never reach Response.
            Communications.Receive(Utils.CharToHex(Receive))
            ' A byte of value 10 ends the current message and clears Response, except inside a
            ' reply that WaitForResponse is still waiting to complete, where it is data.
            If Receive = 10 And Not (MessageType = MessageTypeReply And Len(Response) < ResponseLength) Then 'terminate flag (in this case a linefeed)
                ' A boot message ends here. If it contains "ID is:", up to three digits after it
                ' become the current address.
                If MessageType = MessageTypeBoot Then
                    IDPosition = InStr(Response, "ID is:")
                    If IDPosition > 0 Then
                        For i As Integer = 1 To 3
                            ' Checks the three characters after the colon and keeps only the
                            ' digits. For "ID is: 12" the first is a space and is skipped, giving
                            ' "12". A non-digit is skipped rather than ending the scan, so "ID
                            ' is:1x2" also gives "12".
                            If Mid(Response, IDPosition + 5 + i, 1) Like "[0-9]" Then
                                Temp = Temp & Mid(Response, IDPosition + 5 + i, 1)
                            End If
                        Next i
                        ' The boot box is cleared only when the ID line is found, so afterwards it
                        ' shows just that line. Boot lines without an ID are appended below the
                        ' earlier ones.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = Temp
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbNewLine
                End If
                ' Every terminator resets the parser, whether or not a message was in progress. A
                ' Reply being collected outside WaitForResponse (ResponseLength 0) is therefore
                ' cleared at its first linefeed.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' Classification happens on the byte after a linefeed. When the terminator itself is
            ' handled, PreviousByte still holds the older byte; it becomes 10 only at the end of
            ' that call. A carriage return next (0A 0D) starts a boot message. Any other byte
            ' starts a reply that keeps the linefeed as its first character, so 0A 41 gives a
            ' two-character Response.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then ' What sort of message is this?
                If Receive = 13 Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0 'reset the receive count so the boot message can be cancelled if it takes too long to arrive
                Else
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) & Chr(Receive)
                    ReceiveCount = 2 'Two bytes so far
                End If
                Exit Sub
            End If
            ' A 255 with no message in progress starts a Reply, matching the sync byte Send places
            ' first in every frame. The reply keeps that 255 as its first character.
            If MessageType = MessageTypeNothing And Receive = RESET_PRESETS_PRESET Then  'message could be in reply to the generate link 'X' command, this only happens when 2-wire mode on MIC is not enabled
                MessageType = MessageTypeReply
                Response = Chr(Receive)
                Exit Sub
            End If
            ' have determined what sort of message this is, only bytes from boot message need to be discarded at this point
            If MessageType = MessageTypeBoot Then
                If Receive >= 32 And Receive <= 127 Then 'pass anything through the filter from space onwards, this ensures that no CR, LF or bespoke status codes (end of version ID which is id with value 19) end up in the response string until the terminate flag is detected
                    Response = Response & Chr(Receive)
                End If
                ' Counts every boot byte, including the ones the filter above drops, and restarts
                ' at 0 with each new boot message.
                ReceiveCount = ReceiveCount + 1
            End If

            If MessageType = MessageTypeReply Then 'collect all the error data incase it is needed for analysis
                ' Reply bytes are stored unfiltered, so the Response length equals the number of
                ' bytes received and can be compared directly with the expected count in
                ' WaitForResponse.
                Response = Response & Chr(Receive)
            End If

            PreviousByte = Receive 'keep a record of the previous byte to use in the terminate flag detection

        End Sub

        ''' <summary>
        ''' Waits for a reply of an exact length after a transmit. With TwoWire unchecked it returns
        ''' True only if Response holds exactly NumberOfBytes characters before WaitmS elapses; more
        ''' or fewer bytes give False. The wait busy-loops on Application.DoEvents, so other UI
        ''' events, including button handlers, can run inside it.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
            Dim i As Integer
            Dim StartTime As Double
            If Not (CamsetSettings.TwoWire.Checked) Then
                ' Clearing Response and setting ResponseLength before waiting tells ReceiveData to
                ' keep linefeeds inside the reply until the expected count is reached.
                Response = ""
                ResponseLength = NumberOfBytes
                StartTime = DateAndTime.Timer
                ' DateAndTime.Timer counts seconds since midnight, and adding 86400 before Mod
                ' keeps the elapsed time right across midnight. Example: start 86399.9 and now
                ' 0.05 give (0.05 - 86399.9 + 86400) Mod 86400 = 0.15 s. WaitmS is converted to
                ' seconds for the comparison.
                Do While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < WaitmS / 1000 'wiat for all of the response bytes to arrive or until WaitmS has elapsed.
                    System.Windows.Forms.Application.DoEvents()
                Loop
                ' Back to 0, so that outside a wait any linefeed ends a message again.
                ResponseLength = 0
                ' Only an exact length counts as success. On success the reply is also echoed to
                ' ReceiveStatusLabel as comma-separated hex.
                If Len(Response) = NumberOfBytes Then
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For i = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & Utils.CharToHex(Asc(Mid(Response, i, 1))) & ","
                    Next
                    WaitForResponse = True
                Else
                    WaitForResponse = False
                End If
            Else
                ' In two-wire mode no reply is read: it waits 50 ms and never assigns the function
                ' value, so it returns False. PotTest, GetTempHumidity and GetTimers then skip
                ' their parsing, and TestMicComms counts each repetition as a fail or a time-out
                ' depending on what Response still holds.
                StartTime = DateAndTime.Timer
                Do While ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < (0.05) 'wait 50mS to allow the mic to do whatever it is doing
                    System.Windows.Forms.Application.DoEvents()
                Loop
            End If

        End Function

        'SetPotTestControl and PotTest allow Pot Test to be run as a single instruction
        'from the case statement 0
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub

        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            Return MaxPresetNo
        End Function

        ''' <summary>
        ''' Recall preset with payload 00 07 00 n. Example with address 1 and preset 5: the frame is
        ''' FF 01 00 07 00 05 0D.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = vbNullChar & Chr(7) & vbNullChar & Chr(Preset)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Store preset with payload 00 03 00 n. Besides storing positions, this is the path for
        ''' many of the settings in this class, since they are sent as special preset numbers.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            Data = vbNullChar & Chr(3) & vbNullChar & Chr(Preset)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Aux on sends payload 00 09 00 n, and TurnOffAux sends the same with command 0x0B. The
        ''' aux numbers used are 1 by AutoFocus/ManualFocus, 2 by DigitalZoom, 3 by
        ''' AutoIris/ManualIris, 4 by IR, 5 by Wiper, 6 by Washer and 7 by OnScreenDataOn/Off.
        ''' </summary>
        Public Sub TurnOnAux(ByVal AuxNumber As Byte)
            Data = vbNullChar & Chr(9) & vbNullChar & Chr(AuxNumber)
            Send(Data, 4)
        End Sub

        Public Sub TurnOffAux(ByVal AuxNumber As Byte)
            Data = vbNullChar & Chr(11) & vbNullChar & Chr(AuxNumber)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Maps a percentage onto 1..MaxSpeed. The Double result is rounded to the nearest Integer
        ''' on assignment, with halves going to the even number. So 50% gives 31.5, rounded to 32;
        ''' 10% gives 6.3, rounded to 6; 0% gives 0, clamped to 1; and 150% gives 94.5, rounded to
        ''' 94 and then clamped to 63.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            Dim Scale As Integer
            Scale = (MaxSpeed * 0.01 * SpeedPercent)
            If Scale < 1 Then Scale = 1
            If Scale > MaxSpeed Then Scale = MaxSpeed
            ScaleSpeed = Scale
        End Function

        ''' <summary>
        ''' Frames and transmits one command: sync byte 255, the address byte, the payload bytes in
        ''' Data, then a checksum. It then blocks in WaitForResponse for ResponseLength bytes, with
        ''' Camset.DefaultWait as the timeout. It returns WaitForResponse's result, so it is False
        ''' in two-wire mode and whenever the reply length isn't exact.
        ''' </summary>
        Public Function Send(ByVal Data As String, ByVal ResponseLength As Byte) As Boolean
            'To send data then wait for an acknowldgement (useful for what the datasheet refers to as 'EEPROM commands' and configurations),
            'It is expected that eeprom commands take up to 50mS to execute, that is enough time for one bit to be transmitted, so even if the 
            'responses haven't come back before the waiting period is up they will be shortly after.
            'This function then relies on a global variable 'Response' being interupt driven and being filled in the background with 
            'any characters received through the serial port
            Dim Temp As Integer
            Dim MICAddress As String
            ' The address is read from the CurrentAddress text on every call, so changing that box
            ' readdresses all later commands. Val turns the text into a number, Utils.CharToHex
            ' formats it, and Val("&H" ...) parses that back into the byte value. Text that
            ' doesn't start with a number gives Val 0.
            MICAddress = Utils.CharToHex(Val(Camset.CurrentAddress.Text))
            Data = Chr(RESET_PRESETS_PRESET) & Chr(Val("&H" & MICAddress)) & Data
            Temp = 0
            ' The checksum is the sum of every byte after the sync byte (the address plus the
            ' payload), kept to 8 bits by And 255. Example: address 1 with payload 00 07 00 05
            ' gives 1 + 0 + 7 + 0 + 5 = 13, checksum 0x0D. Address 200 with payload 00 03 00 100
            ' gives 303, and 303 And 255 = 47.
            For i As Integer = 2 To Len(Data)
                Temp = (Temp + Asc(Mid(Data, i, 1))) And 255
            Next i
            Data = Data & Chr(Temp)
            Communications.Transmit(Data)
            Send = WaitForResponse(Camset.DefaultWait, ResponseLength)
        End Function

        ''' <summary>
        ''' Builds a movement frame from the flag fields and sends it. Command byte 1 holds auto-pan
        ''' 0x10 (from AutoPanCheck), iris close 0x04 or open 0x02 when StopIris is False, and focus
        ''' near 0x01. Command byte 2 holds focus far 0x80, zoom out 0x40 or in 0x20, tilt down 0x10
        ''' or up 0x08, and pan right 0x02 or left 0x04. The last two bytes are the scaled pan and
        ''' tilt speeds, or 0 when that axis is off.
        ''' </summary>
        Public Sub ManualControl()
            Dim Byte1 As Integer
            Byte1 = 0
            If AuxQuickStart.AutoPanCheck.Checked Then Byte1 = Byte1 + &H10 'autoscan command
            If StopIris = False Then
                If CloseIris Then
                    Byte1 = Byte1 + 4
                Else
                    Byte1 = Byte1 + 2
                End If
            End If
            If FocusOn = True Then
                If FocusFarBit = False Then Byte1 = Byte1 + 1
            End If
            ' Byte1 is reused for each of the four bytes and reset to 0 before each one, so bits
            ' from one byte can't leak into the next.
            Data = Chr(Byte1)
            Byte1 = 0
            If FocusOn = True Then
                If FocusFarBit = True Then Byte1 = Byte1 + &H80
            End If

            If ZoomOn Then
                If ZoomOutBit Then
                    Byte1 = Byte1 + &H40
                Else
                    Byte1 = Byte1 + &H20
                End If
            End If
            If TiltOn Then
                If TiltDown Then
                    Byte1 = Byte1 + &H10
                Else
                    Byte1 = Byte1 + &H8
                End If
            End If
            If PanOn Then
                If PanRight Then
                    Byte1 = Byte1 + 2
                Else
                    Byte1 = Byte1 + 4
                End If
            End If
            Data = Data & Chr(Byte1)
            Byte1 = 0
            ' Example: Right(50) alone gives payload 00 02 20 00, since 50% scales to 32 = 0x20. A
            ' following Up(50) gives 00 0A 20 20, because PanOn is still set.
            If PanOn Then Byte1 = ScaleSpeed(PanSpeed)

            Data = Data & Chr(Byte1)
            Byte1 = 0
            If TiltOn Then Byte1 = ScaleSpeed(TiltSpeed)

            Data = Data & Chr(Byte1)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Up, Down, Left and Right set only their own axis and leave the other axis, zoom and
        ''' focus flags as they were. Successive calls therefore combine, for example into a
        ''' diagonal move, until StopMic.
        ''' </summary>
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up
            TiltOn = True
            TiltDown = False
            TiltSpeed = Speed
            ManualControl()
        End Sub

        Public Sub Down(ByVal Speed As Integer) Implements Control.Down
            TiltOn = True
            TiltDown = True
            TiltSpeed = Speed
            ManualControl()
        End Sub

        Public Sub Left(ByVal Speed As Integer) Implements Control.Left
            PanOn = True
            PanRight = False
            PanSpeed = Speed
            ManualControl()
        End Sub

        Public Sub Right(ByVal Speed As Integer) Implements Control.Right
            PanOn = True
            PanRight = True
            PanSpeed = Speed
            ManualControl()
        End Sub

        ''' <summary>
        ''' Clears every movement flag, sets StopIris and sends the resulting frame. The auto-pan
        ''' bit comes from AutoPanCheck rather than a flag, so while that box is checked the stop
        ''' frame still carries 0x10.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic
            PanOn = False
            TiltOn = False
            ZoomOn = False
            StopIris = True
            FocusOn = False
            ManualControl()
        End Sub

        Public Sub ZoomIn() Implements Control.ZoomIn
            ZoomOn = True
            ZoomOutBit = False
            ManualControl()
        End Sub

        Public Sub ZoomOut() Implements Control.ZoomOut
            ZoomOn = True
            ZoomOutBit = True
            ManualControl()
        End Sub

        Public Sub FocusNear() Implements Control.FocusNear
            FocusOn = True
            FocusFarBit = False
            ManualControl()
        End Sub

        Public Sub FocusFar() Implements Control.FocusFar
            FocusOn = True
            FocusFarBit = True
            ManualControl()
        End Sub

        ''' <summary>
        ''' Sends one iris-open frame and then, straight away, a stop frame through StopMic, so the
        ''' iris moves only for the gap between the two. StopMic also clears any pan, tilt, zoom or
        ''' focus movement in progress. IrisClose works the same way with CloseIris set.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            StopIris = False
            CloseIris = False
            ManualControl()
            StopMic()
        End Sub

        Public Sub IrisClose() Implements Control.IrisClose
            StopIris = False
            CloseIris = True
            ManualControl()
            StopMic()
        End Sub


        ''' <summary>
        ''' Auto and manual iris are aux 3 on and off. AutoFocus and ManualFocus below use aux 1 in
        ''' the same way.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            TurnOnAux(3)
        End Sub

        Public Sub ManualIris() Implements Control.ManualIris
            TurnOffAux(3)
        End Sub

        Public Sub AutoFocus() Implements Control.AutoFocus
            TurnOnAux(1)
        End Sub

        Public Sub ManualFocus() Implements Control.ManualFocus
            TurnOffAux(1)
        End Sub

        Public Sub Wiper() Implements Control.Wiper
            ' Wiper, Washer, IR and DigitalZoom take the desired state from the matching
            ' AuxQuickStart checkbox rather than a parameter, so the box must be set before the
            ' call.
            If AuxQuickStart.WiperCheck.Checked = True Then
                TurnOnAux(5)
            Else
                TurnOffAux(5)
            End If
        End Sub

        ''' <summary>
        ''' PTZ scale is switched with presets 86 and 87 rather than an aux.
        ''' </summary>
        Public Sub PTZScale() Implements Control.PTZScale
            If AuxQuickStart.PTZScaleCheck.Checked = True Then
                LearnPreset(PTZ_SCALE_ON_PRESET)
            Else
                LearnPreset(PTZ_SCALE_OFF_PRESET)
            End If
        End Sub

        Public Sub Washer() Implements Control.Washer
            If AuxQuickStart.WasherCheck.Checked = True Then
                TurnOnAux(6)
            Else
                TurnOffAux(6)
            End If
        End Sub

        Public Sub IR() Implements Control.IR
            If AuxQuickStart.IRCheck.Checked = True Then
                TurnOnAux(4)
            Else
                TurnOffAux(4)
            End If
        End Sub

        Public Sub DigitalZoom() Implements Control.DigitalZoom
            If AuxQuickStart.DZCheck.Checked = True Then
                TurnOnAux(2)
            Else
                TurnOffAux(2)
            End If
        End Sub
        ''' <summary>
        ''' Auto-pan has no flag of its own. Resending the current frame picks up the AutoPanCheck
        ''' state in command byte 1, together with whatever movement flags are still set.
        ''' </summary>
        Public Sub AutoPan() Implements Control.AutoPan
            ManualControl()
        End Sub



        ''' <summary>
        ''' Pan reverse has separate on and off presets (80 and 81), unlike tilt reverse and image
        ''' flip, where on and off share one number.
        ''' </summary>
        Public Sub PanReverseOn() Implements Control.PanReverseOn
            LearnPreset(PAN_REVERSE_ON_PRESET)
        End Sub
        Public Sub PanReverseOff() Implements Control.PanReverseOff
            LearnPreset(PAN_REVERSE_OFF_PRESET)
        End Sub

        Public Sub TiltReverseOn() Implements Control.TiltReverseOn
            LearnPreset(TILT_REVERSE_ON_PRESET)
        End Sub
        Public Sub TiltReverseOff() Implements Control.TiltReverseOff
            LearnPreset(TILT_REVERSE_OFF_PRESET)
        End Sub


        Public Sub ImageFlipOn() Implements Control.ImageFlipOn
            LearnPreset(PICTURE_FLIP_MIRROR_ON_PRESET)
        End Sub
        Public Sub ImageFlipOff() Implements Control.ImageFlipOff
            LearnPreset(PICTURE_FLIP_MIRROR_OFF_PRESET)
        End Sub


        ''' <summary>
        ''' Wash-wipe, auto alarm, multi alarm, digital zoom, auto lowlight, photocell IR and auto
        ''' IR below each use two distinct presets for on and off.
        ''' </summary>
        Public Sub WashWipeOn() Implements Control.WashWipeOn
            LearnPreset(WASHWIPE_ON_PRESET)
        End Sub

        Public Sub WashWipeOff() Implements Control.WashWipeOff
            LearnPreset(WASHWIPE_OFF_PRESET)
        End Sub

        Public Sub AutoAlarmOn() Implements Control.AutoAlarmOn
            LearnPreset(AUTO_ALARM_ON_PRESET)
        End Sub
        Public Sub AutoAlarmOff() Implements Control.AutoAlarmOff
            LearnPreset(AUTO_ALARM_OFF_PRESET)
        End Sub

        Public Sub MultiAlarmOn() Implements Control.MultiAlarmOn
            LearnPreset(MULTI_ALARM_ON_PRESET)
        End Sub
        Public Sub MultiAlarmOff() Implements Control.MultiAlarmOff
            LearnPreset(MULTI_ALARM_OFF_PRESET)
        End Sub

        Public Sub DigitalZoomOn() Implements Control.DigitalZoomOn
            LearnPreset(DIGITAL_ZOOM_ENABLE)
        End Sub
        Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff
            LearnPreset(DIGITAL_ZOOM_DISABLE)
        End Sub

        Public Sub AutoLowlightOn() Implements Control.AutoLowlightOn
            LearnPreset(AUTO_LOWLIGHT_ON_PRESET)
        End Sub
        Public Sub AutoLowlightOff() Implements Control.AutoLowlightOff
            LearnPreset(AUTO_LOWLIGHT_OFF_PRESET)
        End Sub

        'Available but wont be used
        Public Sub AutoFlipOn() Implements Control.AutoFlipOn

        End Sub
        Public Sub AutoFlipOff() Implements Control.AutoFlipOff
        End Sub


        Public Sub PhotocellIROn() Implements Control.PhotocellIROn
            LearnPreset(PHOTOCELL_IR_ON_PRESET)
        End Sub
        Public Sub PhotocellIROff() Implements Control.PhotocellIROff
            LearnPreset(PHOTOCELL_IR_OFF_PRESET)
        End Sub

        Public Sub CameraPowerOn() Implements Control.CameraPowerOn
        End Sub
        Public Sub CameraPowerOff() Implements Control.CameraPowerOff
        End Sub

        Public Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub
        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Reads six environment values in turn with the 'y' (0x79) query, putting index 0 to 5 in
        ''' the third payload byte and expecting a 7-byte reply each time. Indexes 0 to 2 fill
        ''' current, max and min temperature; 3 to 5 fill current, max and min humidity. A failed
        ''' read leaves that label unchanged, and the loop carries on.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            '0 = Current Temp, 4 = Max Humidity
            Dim Result As Integer
            Dim Control As Byte

            Control = 0
            Do
                Data = vbNullChar & "y" & Chr(Control) & vbNullChar
                If Send(Data, 7) Then
                    ' The value is big-endian in reply characters 5 and 6: bytes 0x02 and 0x6F
                    ' give 2 * 256 + 111 = 623.
                    Result = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    Select Case Control
                        Case 0
                            ' Temperature is in tenths of a degree with an offset of 40, so 623
                            ' gives 62.3 - 40 = 22.3. Humidity below uses plain tenths, so 455
                            ' gives 45.5.
                            TemperatureTimers.CurrentTempLabel.Text = Format((Result / 10) - 40, "0.0")
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Format((Result / 10) - 40, "0.0")
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Format((Result / 10) - 40, "0.0")
                        Case 3
                            TemperatureTimers.CurrentHumidityLabel.Text = Format((Result / 10), "0.0")
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = Format((Result / 10), "0.0")
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = Format((Result / 10), "0.0")
                    End Select
                End If
                Control = Control + 1
            Loop While Control <= 5

        End Sub
        ''' <summary>
        ''' Reads seven running-time counters with the 'y' query at indexes 7 to 13, expecting a
        ''' 10-byte reply each time. The index decides which row of labels is filled: since built,
        ''' on tour, panning, tilting, stationary, wiping or IR. A failed read leaves its row
        ''' unchanged.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim Days, Hours As Integer
            Dim TimerNumber As Byte

            TimerNumber = 7
            Do
                Data = vbNullChar & "y" & Chr(TimerNumber) & vbNullChar
                If Send(Data, 10) Then
                    ' Reply characters 5 and 6 hold days (big-endian); character 7 holds hours, 8
                    ' minutes and 9 seconds.
                    Days = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    Hours = Asc(Mid(Response, 7, 1))
                    Dim Minutes As Integer = Asc(Mid(Response, 8, 1))
                    Dim Seconds As Integer = Asc(Mid(Response, 9, 1))
                    Select Case TimerNumber
                        Case 7
                            ' Days are shown as weeks plus remaining days, so 17 days gives 2
                            ' weeks and 3 days. The "0#" format pads to two digits, so 3 shows as
                            ' "03".
                            TemperatureTimers.SinceBuiltW.Text = Format(Days \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(Days Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Hours, "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Minutes, "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format((Seconds), "0#")
                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(Days \ 7, "0#")
                            TemperatureTimers.OnTourD.Text = Format(Days Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(Hours, "0#")
                            TemperatureTimers.OnTourM.Text = Format(Minutes, "0#")
                            TemperatureTimers.OnTourS.Text = Format((Seconds), "0#")
                        Case 9
                            TemperatureTimers.PanningW.Text = Format(Days \ 7, "0#")
                            TemperatureTimers.PanningD.Text = Format(Days Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(Hours, "0#")
                            TemperatureTimers.PanningM.Text = Format((Minutes), "0#")
                            TemperatureTimers.PanningS.Text = Format((Seconds), "0#")
                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(Days \ 7, "0#")
                            TemperatureTimers.TiltingD.Text = Format(Days Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(Hours, "0#")
                            TemperatureTimers.TiltingM.Text = Format(Minutes, "0#")
                            TemperatureTimers.TiltingS.Text = Format((Seconds), "0#")
                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(Days \ 7, "0#")
                            TemperatureTimers.StationaryD.Text = Format(Days Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(Hours, "0#")
                            TemperatureTimers.StationaryM.Text = Format(Minutes, "0#")
                            TemperatureTimers.StationaryS.Text = Format((Seconds), "0#")
                        Case 12
                            TemperatureTimers.WipingW.Text = Format(Days \ 7, "0#")
                            TemperatureTimers.WipingD.Text = Format(Days Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(Hours, "0#")
                            TemperatureTimers.WipingM.Text = Format(Minutes, "0#")
                            TemperatureTimers.WipingS.Text = Format((Seconds), "0#")
                        Case 13
                            TemperatureTimers.IRW.Text = Format(Days \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(Days Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(Hours, "0#")
                            TemperatureTimers.IRM.Text = Format(Minutes, "0#")
                            TemperatureTimers.IRS.Text = Format((Seconds), "0#")
                    End Select
                End If
                TimerNumber = TimerNumber + 1

            Loop While TimerNumber <= 13

        End Sub

        ''' <summary>
        ''' Uses index 6 of the same 'y' command, the one number between the environment indexes (0
        ''' to 5) and the timer indexes (7 to 13), and waits for a 4-byte reply.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = vbNullChar & "y" & Chr(6) & vbNullChar
            Send(Data, 4)
        End Sub

        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
            'Not possible on this MIC
        End Sub

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
            'Not possible on this MIC
        End Sub

        ''' <summary>
        ''' Alarm positions start at preset 16: alarm 1 stores preset 16 and alarm 8 stores 23.
        ''' AlarmNo 0 would give 15, the value of MaxPresetNo. SetupForm enables only MultiAlarmPos1
        ''' to 8.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub

        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            'Not supported on this MIC
        End Sub

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
            'Not supported on this MIC
        End Sub

        ''' <summary>
        ''' Stores the current position as preset 42. LearnAlarmPos uses 43 and FindEndStops uses 45
        ''' in the same way.
        ''' </summary>
        Public Sub LearnWashPos() Implements Control.LearnWashPos
            LearnPreset(WASHWIPE_PRESET)
        End Sub

        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub

        Public Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)
        End Sub

        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
            'Not possible on this MIC
        End Sub

        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            'Not possible on this MIC
        End Sub

        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
            'Not possible on this MIC
        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            'Not possible on this MIC
        End Sub

        ''' <summary>
        ''' Soft stop corners use presets 88 and 89, and non-dwell zone corners use 90 and 91.
        ''' SetupForm enables the soft stop buttons but disables the non-dwell ones.
        ''' </summary>
        Public Sub SSTopLeft() Implements Control.SSTopLeft
            LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
        End Sub

        Public Sub SSBottomRight() Implements Control.SSBottomRight
            LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
        End Sub

        Public Sub NDZTopLeft() Implements Control.NDZTopLeft
            LearnPreset(NONDWELL_TOP_LEFT_PRESET)
        End Sub

        Public Sub NDZBottomRight() Implements Control.NDZBottomRight
            LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET)
        End Sub

        ''' <summary>
        ''' Each privacy method below sends one preset from the 61 to 75 block: PrivacyMasksOn sends
        ''' 72 (replace all) and PrivacyMasksOff sends 73 (uncover all). SetupForm disables every
        ''' privacy control it touches.
        ''' </summary>
        Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
            LearnPreset(PRIVACY_REPLACE_ALL)
        End Sub

        Public Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff
            LearnPreset(PRIVACY_UNCOVER_ALL)
        End Sub

        Public Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn
            LearnPreset(PRIVACY_SHOW_CURSOR)
        End Sub

        Public Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff
            LearnPreset(PRIVACY_HIDE_CURSOR)
        End Sub

        Public Sub PrivacyMaskWholeScreen() Implements Control.PrivacyMaskWholeScreen
            LearnPreset(PRIVACY_SET_WHOLE)
        End Sub

        Public Sub PrivacyClearWholeScreen() Implements Control.PrivacyClearWholeScreen
            LearnPreset(PRIVACY_CLEAR_WHOLE)
        End Sub

        Public Sub PrivacySetCrosshair() Implements Control.PrivacySetCrosshair
            LearnPreset(PRIVACY_SET_CURSOR)
        End Sub

        Public Sub PrivacySetMaskType() Implements Control.PrivacySetMaskType
            LearnPreset(PRIVACY_SET_STYLE)
        End Sub

        Public Sub PrivacySetMaskPixel() Implements Control.PrivacySetMaskPixel
            LearnPreset(PRIVACY_SET_CENTRAL)
        End Sub

        Public Sub PrivacyClearMaskPixel() Implements Control.PrivacyClearMaskPixel
            LearnPreset(PRIVACY_CLEAR_CENTRAL)
        End Sub

        Public Sub PrivacyShowMaskStyle() Implements Control.PrivacyShowMaskStyle
            LearnPreset(PRIVACY_SHOW_STYLE)
        End Sub

        Public Sub PrivacyHideMaskStyle() Implements Control.PrivacyHideMaskStyle
            LearnPreset(PRIVACY_HIDE_STYLE)
        End Sub

        Public Sub PrivacySave() Implements Control.PrivacySave
            LearnPreset(PRIVACY_SAVE_PARAMETER)
        End Sub

        Public Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults
            LearnPreset(PRIVACY_INIT_PARAMETER)
        End Sub

        ''' <summary>
        ''' Privacy command with payload 00 7F b1 b2, used by the PrivacyConfiguration methods.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            Data = vbNullChar & Chr(127) & Chr(Byte1) & Chr(Byte2)
            Send(Data, 4)
        End Sub

        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
            'Not Controllable on this MIC
        End Sub

        Public Sub ToggleCaptions() Implements Control.ToggleCaptions
            'Not Controllable on this MIC
        End Sub

        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
            'Not Controllable on this MIC
        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
            'Not Controllable on this MIC
        End Sub

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            TurnOnAux(7)
        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            TurnOffAux(7)
        End Sub

        Public Sub DisplayMenu() Implements Control.DisplayMenu
            'Not Controllable on this MIC
        End Sub

        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            'Not Controllable on this MIC
        End Sub

        ''' <summary>
        ''' Sends Reps test frames and keeps running counts. A reply of exactly 4 bytes is a pass,
        ''' any other non-empty reply is a fail, and no reply is a time-out. The results box is
        ''' rewritten after every repetition. Once TestCancelled is set, the remaining repetitions
        ''' do nothing, but the loop still runs up to Reps.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim MICTimeOut, MICFail, i As Integer
            Dim MICPass As Integer
            Dim EndCommandMIC As Integer
            MICTimeOut = 0 : MICFail = 0
            MICPass = 0
            EndCommandMIC = 9
            TestCancelled = False
            For i = 1 To Reps
                If TestCancelled = False Then
                    ' An all-zero payload is the same frame ManualControl sends when every flag is
                    ' off and auto-pan is unchecked, so each test frame also works as a stop
                    ' command.
                    Data = vbNullChar & vbNullChar & vbNullChar & vbNullChar
                    If Send(Data, 4) Then
                        MICPass = MICPass + 1
                    ElseIf Len(Response) <> 0 Then
                        MICFail = MICFail + 1
                    Else
                        MICTimeOut = MICTimeOut + 1
                    End If

                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format((i), "") & vbNewLine
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format((MICPass), "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format((MICFail), "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format((MICTimeOut), ""))
                End If
            Next i

        End Sub

        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
            'Not supported on this MIC
        End Sub

        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
            'Not supported on this MIC
        End Sub

        ''' <summary>
        ''' This can take effect during a test, because WaitForResponse pumps UI events with
        ''' DoEvents while each repetition waits.
        ''' </summary>
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest
            TestCancelled = True
        End Sub

        Public Sub DetectMics() Implements Control.DetectMics
            'Not possible on this MIC
        End Sub

        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
            'Not possible on this MIC
        End Sub

        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
            'Not possible on this MIC
        End Sub

        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
            'Not possible on this MIC
        End Sub

        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
            'Not possible on this MIC
        End Sub


        ''' <summary>
        ''' Starts the pattern with command byte '#' (0x23) and zero data. TourNumber isn't part of
        ''' the frame, and SetupForm disables the pattern tour number box.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            Data = vbNullChar & "#" & vbNullChar & vbNullChar
            Send(Data, 4)
        End Sub

        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
            'Not practical to program it in this way
        End Sub

        ''' <summary>
        ''' Pattern recording is bracketed by presets 48 and 49; in between, InsertPatternPoint
        ''' recalls presets with GotoPreset to add points. TourNumber isn't used in these frames.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            LearnPreset(SEQUENCE_RECORD_PRESET)
        End Sub

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            LearnPreset(SEQUENCE_RECORD_STOP_PRESET)
        End Sub

        ''' <summary>
        ''' Only the preset number is sent; Speed and Dwell don't reach the frame.
        ''' </summary>
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            GotoPreset(PresetNumber) ' PresetNumber - Command Set includes Speed and Dwell
        End Sub

        ''' <summary>
        ''' Changes the unit's address by storing preset 60 twice and then storing the new address
        ''' as a preset number, all sent to the old address taken from CurrentAddress. It returns
        ''' False only when the user cancels the zero-address prompt. CurrentAddress isn't updated
        ''' here, so later commands still go to the old address until that box is changed.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Result As MsgBoxResult
            ChangeAddress = False 'Assume failure
            ' Address 0 goes ahead only if the user confirms with OK; Cancel returns False without
            ' sending anything.
            If NewAddress = 0 Then
                Result = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Result = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If
            ' Values above 254 are replaced by 1, and the NewAddress box is updated to match.
            ' Values up to 254 pass through unchanged.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If

            ' The three frames are separate sends, each waiting for its own reply, and their
            ' results are ignored.
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(NewAddress)
            ChangeAddress = True  'Return true regardless of success, mic doesnt reply
        End Function

        Public Sub ResetMic() Implements Control.ResetMic
            'Not possible on this MIC
        End Sub

        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
            'Not supported on this MIC
        End Sub

        ''' <summary>
        ''' Only the exact strings "2400", "4800" and "9600" send anything; any other BaudRate sends
        ''' nothing. The PC port isn't reconfigured here; SetupForm's SetupCommPort call is where
        ''' its speed is set.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            If BaudRate = "2400" Then LearnPreset(BAUD_2400)
            If BaudRate = "4800" Then LearnPreset(BAUD_4800) '0x29
            If BaudRate = "9600" Then LearnPreset(BAUD_9600) '0x28
            'No protocol setting on this MIC
        End Sub

        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
            'Not possible on this MIC
        End Sub

        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
            'Not possible on this MIC
        End Sub

        ''' <summary>
        ''' The thermal methods below differ only in the bytes they pass to ThermalCommand: 0x79 for
        ''' shutter, 0x0A gain, 0x11 flip, 0x0B FFC mode, 0x13 AGC mode, 0x10 colour palette, 0x14
        ''' contrast, 0x15 brightness, 0x0C perform FFC and 0x0D FFC period. The option value goes
        ''' in DataByte2.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
            ThermalCommand(&H79, 0, 0)
        End Sub

        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
            ThermalCommand(&H79, 0, 1)
        End Sub

        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
            ThermalCommand(&HA, 0, 0)
        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain
            ThermalCommand(&HA, 0, 1)
        End Sub

        Public Sub ThermalHighGain() Implements Control.ThermalHighGain
            ThermalCommand(&HA, 0, 2)
        End Sub

        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
            ThermalCommand(&H11, 0, 3)
        End Sub

        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
            ThermalCommand(&H11, 0, 0)
        End Sub

        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
            ThermalCommand(&HB, 0, 1)
        End Sub

        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            ThermalCommand(&HB, 0, 0)
        End Sub

        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
            ThermalCommand(&H13, 0, 0)
        End Sub

        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
            ThermalCommand(&H13, 0, 5)
        End Sub

        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
            ThermalCommand(&H13, 0, 1)
        End Sub

        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
            ThermalCommand(&H13, 0, 2)
        End Sub

        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
            ThermalCommand(&H13, 0, 3)
        End Sub

        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
            ThermalCommand(&H13, 0, 6)
        End Sub

        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
            ThermalCommand(&H10, 0, 0)
        End Sub

        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
            ThermalCommand(&H10, 0, 1)
        End Sub

        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
            ThermalCommand(&H10, 0, 2)
        End Sub

        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
            ThermalCommand(&H10, 0, 5)
        End Sub

        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
            ThermalCommand(&H10, 0, 6)
        End Sub

        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
            ThermalCommand(&H10, 0, 8)
        End Sub

        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
            ThermalCommand(&H10, 0, 9)
        End Sub

        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
            ThermalCommand(&H10, 0, 10)
        End Sub

        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
            ThermalCommand(&H10, 0, 7)
        End Sub

        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
            ThermalCommand(&H10, 0, 4)
        End Sub

        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
            ThermalCommand(&H10, 0, 3)
        End Sub

        ''' <summary>
        ''' Contrast is passed as the Byte parameter DataByte2, so it must lie in 0..255 to convert.
        ''' </summary>
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
            ThermalCommand(&H14, 0, Contrast)
        End Sub

        ''' <summary>
        ''' A 16-bit value is split into high byte then low byte: brightness 300 gives 300 \ 256 = 1
        ''' and 300 Mod 256 = 44.
        ''' </summary>
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
            ThermalCommand(&H15, Brightness \ 256, Brightness Mod 256)
        End Sub

        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
            ThermalCommand(&HC, 0, 0)
        End Sub

        ''' <summary>
        ''' The FFC period is split the same way, so 1000 gives 3 and 232.
        ''' </summary>
        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            ThermalCommand(&HD, FFCPeriod \ 256, FFCPeriod Mod 256)
        End Sub

        ''' <summary>
        ''' Parses typed two-digit hex values into payload bytes and sends them through Send, which
        ''' adds sync, address and checksum. Digits and upper-case A to F build the current value,
        ''' and any other character ends it. So "00 07 00 05" sends 00 07 00 05. The number of
        ''' values isn't checked, and the reply awaited is always 4 bytes.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim i As Integer
            Dim Temp As String = Nothing
            Data = Nothing
            For i = 1 To Len(Command)
                If (IsNumeric(Mid(Command, i, 1))) Or (Mid(Command, i, 1) Like "[A-F]") Then
                    Temp = Temp & Mid(Command, i, 1)
                Else
                    ' The value just ended must have exactly two digits. Two separators in a row
                    ' (giving an empty value) or a one-digit value such as "7" show the format
                    ' message and send nothing.
                    If Len(Temp) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    End If
                    Data = Data & Chr(Val("&H" & Temp))
                    Temp = Nothing
                End If
            Next i
            ' The last value has no separator after it, so it is checked here. A trailing
            ' separator leaves this value empty and fails the check.
            If Len(Temp) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            End If
            Data = Data & Chr(Val("&H" & Temp))
            Temp = Nothing
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Adapts the shared forms to this unit. It enables the controls whose commands this class
        ''' sends and disables many whose methods are empty here. It also rebuilds the PC baud rate
        ''' list with the three rates the unit supports and reopens the port at the selected rate.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            ' EnableListChanges stays False until the last line, covering the baud list rebuild
            ' and every other change made here.
            Camset.EnableListChanges = False 'disable functionality of MIC and options
            Camset.ConfigureMicCommsButton.Enabled = True
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True

            SettingsControl.ClearNonDwellButton.Enabled = False
            SettingsControl.NDZBottomRightButton.Enabled = False
            SettingsControl.NDZTopLeftButton.Enabled = False
            PresetsTours.StartTourButton.Enabled = False
            PresetsTours.PresetTourNumberText.Enabled = False
            PresetsTours.TourMethod2DwellText.Enabled = False
            PresetsTours.TourMethod2SpeedText.Enabled = False
            PresetsTours.TourMethod2PresetText.Enabled = True
            PresetsTours.StopRecordingTourButton.Enabled = True
            PresetsTours.AddTourPointButton.Enabled = True
            PresetsTours.StartRecordingTourButton.Enabled = True

            PresetsTours.SetTourButton.Enabled = False
            PresetsTours.TourMethod1DwellText.Enabled = False
            PresetsTours.TourMethod1PresetText.Enabled = False

            PresetsTours.LearnAllPresetsButton.Enabled = True
            PresetsTours.PresetNumberButton.Enabled = True
            PresetsTours.GotoPresetButton.Enabled = True
            PresetsTours.LearnPresetButton.Enabled = True
            PresetsTours.PresetNumberText.Enabled = True
            MicSettings.MicBaudRateList.Enabled = True

            ' The wiring mode boxes are locked, so the TwoWire setting that WaitForResponse checks
            ' stays as it was when this unit was selected.
            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False


            AuxQuickStart.MenuButton.Enabled = False

            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True
            AuxQuickStart.OnScreenDataCheck.Enabled = True
            AuxQuickStart.AutoPanCheck.Enabled = True
            AuxQuickStart.DZCheck.Enabled = True
            AuxQuickStart.IRCheck.Enabled = True
            AuxQuickStart.WasherCheck.Enabled = True
            AuxQuickStart.WiperCheck.Enabled = True
            AuxQuickStart.PTZScaleCheck.Enabled = True
            AuxQuickStart.SlowZoomCheck.Enabled = False

            AuxQuickStart.AutoFocusRadio.Enabled = True
            AuxQuickStart.FocusFarButton.Enabled = True
            AuxQuickStart.FocusNearButton.Enabled = True
            AuxQuickStart.ManualFocusRadio.Enabled = True
            AuxQuickStart.IrisControls.Enabled = True
            AuxQuickStart.IrisCloseButton.Enabled = True
            AuxQuickStart.IrisOpenButton.Enabled = True
            AuxQuickStart.ManualIrisRadio.Enabled = True
            AuxQuickStart.AutoIrisRadio.Enabled = True
            PTZControls.SpeedTrackBar.Enabled = True
            PTZControls.StopButton.Enabled = True
            PTZControls.DownButton.Enabled = True
            PTZControls.RightButton.Enabled = True
            PTZControls.LeftButton.Enabled = True

            Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
            Camset.ShowBootMessageToolStripMenuItem.Enabled = False
            Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
            Camset.ResetMICToolStripMenuItem.Enabled = False

            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True

            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False

            Camset.CamsetBaudRateList.Enabled = True

            Dim Temp As String

            ' The selected rate is saved, the list is refilled with 2400, 4800 and 9600, and the
            ' selection is restored. If the saved rate isn't one of the three, no item ends up
            ' selected and the port isn't reopened below.
            Temp = Camset.CamsetBaudRateList.SelectedItem
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.SelectedItem = Temp

            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = False
            MicSettings.MicProtocolList.Enabled = False

            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False

            ' The port is reopened at the selected rate with no parity, 8 data bits and 1 stop
            ' bit.
            If Camset.CamsetBaudRateList.SelectedItem <> Nothing Then
                Camset.SetupCommPort(Integer.Parse(CStr(Camset.CamsetBaudRateList.SelectedItem)), Parity.None, 8, 1)
            End If

            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = False

            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            ' Pan reverse keeps both its On and Off radios, matching its separate presets. Tilt
            ' reverse and image flip below hide their Off radio and label On as "Toggle", since
            ' each sends one shared preset.
            SettingsControl.PanReverseOnRadio.Text = "On"
            SettingsControl.PanReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOffRadio.Enabled = True
            SettingsControl.TiltReverseOffRadio.Visible = False
            SettingsControl.TiltReverseOnRadio.Enabled = True
            SettingsControl.TiltReverseOnRadio.Text = "Toggle"

            SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
            SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Enabled = True
            SettingsControl.ImageFlipOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Visible = False
            SettingsControl.ImageFlipOnRadio.Text = "Toggle"

            SettingsControl.WashwipeOffRadio.Enabled = True
            SettingsControl.WashwipeOnRadio.Enabled = True
            SettingsAlarm.AutoAlarmOffRadio.Enabled = True
            SettingsAlarm.AutoAlarmOnRadio.Enabled = True
            SettingsCamera.DigitalZoomOffRadio.Enabled = True
            SettingsCamera.DigitalZoomOnRadio.Enabled = True
            SettingsAlarm.MultiAlarmOffRadio.Enabled = True
            SettingsAlarm.MultiAlarmOnRadio.Enabled = True
            SettingsControl.AutoFlipOffRadio.Enabled = False
            SettingsControl.AutoFlipOnRadio.Enabled = False
            SettingsControl.EFlipOffRadio.Enabled = False
            SettingsControl.EFlipOnRadio.Enabled = False
            SettingsIRLowlight.PhotocellIROffRadio.Enabled = True
            SettingsIRLowlight.PhotocellIROnRadio.Enabled = True
            SettingsIRLowlight.AutoIROffRadio.Enabled = True
            SettingsIRLowlight.AutoIROnRadio.Enabled = True
            SettingsCamera.CameraPowerOffRadio.Enabled = False
            SettingsCamera.CameraPowerOnRadio.Enabled = False
            SettingsIRLowlight.MaxGainList.Enabled = False
            SettingsIRLowlight.MinShutterList.Enabled = False
            DefaultLoader.LoadFactoryDefaults.Enabled = False

            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True
            ' Multi-alarm positions 1 to 8 are enabled and 9 to 12 disabled; LearnMultiAlarmPos
            ' maps positions 1 to 8 onto presets 16 to 23.
            SettingsAlarm.MultiAlarmPos2.Enabled = True
            SettingsAlarm.MultiAlarmPos1.Enabled = True
            SettingsAlarm.MultiAlarmPos3.Enabled = True
            SettingsAlarm.MultiAlarmPos4.Enabled = True
            SettingsAlarm.MultiAlarmPos5.Enabled = True
            SettingsAlarm.MultiAlarmPos6.Enabled = True
            SettingsAlarm.MultiAlarmPos12.Enabled = False
            SettingsAlarm.MultiAlarmPos7.Enabled = True
            SettingsAlarm.MultiAlarmPos11.Enabled = False
            SettingsAlarm.MultiAlarmPos8.Enabled = True
            SettingsAlarm.MultiAlarmPos10.Enabled = False
            SettingsAlarm.MultiAlarmPos9.Enabled = False
            SettingsAlarm.SetAlarmRelaysButton.Enabled = False
            SettingsAlarm.ReArm60Radio.Enabled = False
            SettingsAlarm.ReArm10Radio.Enabled = False
            SettingsAlarm.ReArm5Radio.Enabled = False
            SettingsAlarm.ReArm1Radio.Enabled = False
            SettingsAlarm.Relay2NormClosedRadio.Enabled = False
            SettingsAlarm.Relay2NormOpenRadio.Enabled = False
            SettingsAlarm.Relay1NormClosedRadio.Enabled = False
            SettingsAlarm.Relay1NormOpenRadio.Enabled = False
            SettingsAlarm.Relay2Alarms1to8Radio.Enabled = False
            SettingsAlarm.Relay2Alarms5to8Radio.Enabled = False
            SettingsAlarm.Relay1Alarms1to8Radio.Enabled = False
            SettingsAlarm.Relay1Alarms1to4Radio.Enabled = False

            ' Auto-home to a preset or a tour, and auto-home off, are offered; home-to-pattern is
            ' disabled, matching the empty SetAutoHomePattern. SetAutoHomeTime sends a fixed
            ' preset with no time value, and the minute and second boxes are disabled.
            SettingsControl.AutoHomeOffRadio.Enabled = True
            SettingsControl.HomeToTourRadio.Enabled = True
            SettingsControl.HomeToPatternRadio.Enabled = False
            SettingsControl.HomeToPresetRadio.Enabled = True
            SettingsControl.SetHomeTimeButton.Enabled = True
            SettingsControl.HomeSecondsText.Enabled = False
            SettingsControl.HomeMinutesText.Enabled = False

            DefaultLoader.GetMicSettings.Enabled = False
            DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
            DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
            DefaultLoader.SaveDefaultsButton.Enabled = True
            DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True
            SettingsControl.LearnHomePositionButton.Enabled = True

            SettingsIRLowlight.IRIlluminationOnRadio.Enabled = False
            SettingsIRLowlight.IRIlluminationOffRadio.Enabled = False

            MotorTestMain.MotorTestClearButton.Enabled = True

            MotorTestPTZ.MotorTestGoPreset2Button.Enabled = True
            MotorTestPTZ.MotorTestGoPreset1Button.Enabled = True
            MotorTestPTZ.LatchPTZCheckbox.Enabled = True

            MotorTestMain.PSULevelLabel.Enabled = True

            MotorTestSettings.MotorTest6EControlCardRadio.Enabled = True
            MotorTestSettings.MotorTest6ControlCardRadio.Enabled = True

            MotorTestPTZ.MotorTestPreset2Button.Enabled = True
            MotorTestPTZ.MotorTestPreset1Button.Enabled = True
            MotorTestPTZ.MotorTestUpButton.Enabled = True
            MotorTestPTZ.MotorTestSpeedTrackBar.Enabled = True
            MotorTestPTZ.MotorTestStopButton.Enabled = True
            MotorTestPTZ.MotorTestDownButton.Enabled = True
            MotorTestPTZ.MotorTestRightButton.Enabled = True
            MotorTestPTZ.MotorTestLeftButton.Enabled = True

            MotorTestMain.MotorTestStopTestButton.Enabled = True
            MotorTestMain.MotorTestStartButton.Enabled = True
            MotorTestMain.MotorTestSaveData.Enabled = True
            MotorTestMain.MotorTestResetMeasurementsButton.Enabled = True

            MotorTestSettings.MotorTestTracesCheckAverageTiltPWM.Enabled = True
            MotorTestSettings.MotorTestTracesCheckAveragePanPWM.Enabled = True
            MotorTestSettings.MotorTestTracesCheckMaxPanPWM.Enabled = True
            MotorTestSettings.MotorTestTracesCheckMaxTiltPWM.Enabled = True
            MotorTestSettings.MotorTestTracesCheckMinPanPWM.Enabled = True
            MotorTestSettings.MotorTestTracesCheckMinTiltPWM.Enabled = True
            MotorTestSettings.MotorTestTracesCheckPanPosition.Enabled = True
            MotorTestSettings.MotorTestTracesCheckPanPWM.Enabled = True
            MotorTestSettings.MotorTestTracesCheckPSULevel.Enabled = True
            MotorTestSettings.MotorTestTracesCheckTiltPosition.Enabled = True
            MotorTestSettings.MotorTestTracesCheckTiltPWM.Enabled = True

            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = True
            RotationAnalyser.TestModeManualRadio.Enabled = True

            RotationAnalyser.RotationAnalyserStart.Enabled = True
            RotationAnalyser.RotationAnalyserStop.Enabled = True

            ' Caption controls are disabled; SetCaptions, ToggleCaptions, ToggleCaptionMode and
            ' SetSectorInformation are empty here.
            SettingsCaptions.ToggleCaptionModeButton.Enabled = False
            SettingsCaptions.SetPresetCapButton.Enabled = False
            SettingsCaptions.PresetCaptionNoText.Enabled = False
            SettingsCaptions.SetAllPresetCapButton.Enabled = False
            SettingsCaptions.ClearAllPresetCapButton.Enabled = False
            SettingsCaptions.SetSectorInfoButton.Enabled = False
            SettingsCaptions.SectorEndText.Enabled = False
            SettingsCaptions.SectorStartText.Enabled = False
            SettingsCaptions.SectorNoText.Enabled = False
            SettingsCaptions.SectorCaptionsBasicSetup.Enabled = False
            SettingsCaptions.ToggleCaptionsButton.Enabled = False
            SettingsCaptions.SetDefaultCapButton.Enabled = False
            SettingsCaptions.CaptionColourBlueRadio.Enabled = False
            SettingsCaptions.CaptionColourGreenRadio.Enabled = False
            SettingsCaptions.CaptionColourCyanRadio.Enabled = False
            SettingsCaptions.CaptionColourRedRadio.Enabled = False
            SettingsCaptions.CaptionColourPurpleRadio.Enabled = False
            SettingsCaptions.CaptionColourYellowRadio.Enabled = False
            SettingsCaptions.CaptionColourWhiteRadio.Enabled = False
            SettingsCaptions.CaptionLocationBottomRightRadio.Enabled = False
            SettingsCaptions.CaptionLocationBottomMiddleRadio.Enabled = False
            SettingsCaptions.CaptionLocationBottomLeftRadio.Enabled = False
            SettingsCaptions.CaptionLocationCentreRightRadio.Enabled = False
            SettingsCaptions.CaptionLocationCentreMiddleRadio.Enabled = False
            SettingsCaptions.CaptionLocationCentreLeftRadio.Enabled = False
            SettingsCaptions.CaptionLocationTopRightRadio.Enabled = False
            SettingsCaptions.CaptionLocationTopMiddleRadio.Enabled = False
            SettingsCaptions.CaptionLocationTopLeftRadio.Enabled = False
            SettingsCaptions.CaptionText.Enabled = False

            ' Every privacy control in this block is disabled, including those whose methods, such
            ' as PrivacyMasksOn and PrivacyCommand, do send frames in this class.
            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = False
            Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = False
            SettingsPrivacy.PrivacySaveButton.Enabled = False
            PrivacyDirectCommands.PrivacySendCommandButton.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = False
            SettingsPrivacy.PrivacyInvertedIRRadioButton.Enabled = False
            SettingsPrivacy.PrivacyInvertedRadioButton.Enabled = False
            SettingsPrivacy.PrivacyCantedRadioButton.Enabled = False
            SettingsPrivacy.PrivacyUprightRadioButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            SettingsPrivacy.PrivacyMasksOnButton.Enabled = False
            SettingsPrivacy.PrivacySetMaskTypeButton.Enabled = False
            SettingsPrivacy.PrivacyHideMaskStyleButton.Enabled = False
            SettingsPrivacy.PrivacySetCrossHairButton.Enabled = False
            SettingsPrivacy.PrivacyMasksOffButton.Enabled = False
            SettingsPrivacy.PrivacyShowMaskStyleButton.Enabled = False
            SettingsPrivacy.PrivacyMaskWholeButton.Enabled = False
            SettingsPrivacy.PrivacyClearPixelButton.Enabled = False
            SettingsPrivacy.PrivacyClearWholeButton.Enabled = False
            SettingsPrivacy.PrivacySetPixelButton.Enabled = False
            SettingsPrivacy.PrivacyCrosshairOnButton.Enabled = False
            SettingsPrivacy.PrivacyCrosshairOffButton.Enabled = False
            Privacy3Calibration.PrivacyVerticalBendLessButton.Enabled = False
            Privacy3Calibration.PrivacyVerticalBendMoreButton.Enabled = False
            Privacy3Calibration.PrivacyPanSpeedFasterButton.Enabled = False
            Privacy3Calibration.PrivacyPanSpeedSlowerButton.Enabled = False
            Privacy3Calibration.PrivacyLoadFactoryDefaultsButton.Enabled = False

            Privacy4Calibration.Privacy4CalibrationButton.Enabled = False
            SettingsPrivacy.Privacy4EraseAllMasksButton.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandButton.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte1Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte2Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte3Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte4Text.Enabled = False
            PrivacyDirectCommands.Privacy4GeneralCommandButton.Enabled = False
            PrivacyDirectCommands.Privacy4GeneralCommandByte1Text.Enabled = False
            PrivacyDirectCommands.Privacy4GeneralCommandByte2Text.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetLeftLSBButton.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetLeftMSBButton.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetRightLSBButton.Enabled = False
            SettingsPrivacy.Privacy4PanOffsetRightMSBButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationDownLargeButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationDownSmallButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationUpLargeButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationUpSmallButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte2Text.Enabled = False
            Privacy4Calibration.Privacy4ParameterCallibrationSettingCombo.Enabled = False
            SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False

            CommsTesting.CancelCommsTestButton.Enabled = True
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = True
            CommsTesting.CommsTestButton.Enabled = True
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = True
            CommsTesting.CommsTestRepsText.Enabled = True

            DataMonitor.TimeStampCheck.Enabled = True
            DataMonitor.DisplayASCIICheck.Enabled = True
            DataMonitor.CommsTimeCheck.Enabled = True
            DataMonitor.ClearCommsButton.Enabled = True
            DataMonitor.SaveCommsButton.Enabled = True
            DataMonitor.LogCommsCheck.Enabled = True
            DataMonitor.LineBreakAfterCharacterText.Enabled = True
            DataMonitor.LineBreakBeforeCharacterText.Enabled = True
            DirectCommand.SendDirectCommandButton.Enabled = True
            DirectCommand.DirectCommandtext.Enabled = True
            TemperatureTimers.ClearStatsButton.Enabled = True
            SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            SettingsSerialNumber.SerialNoText.Enabled = False
            EEPROMCopier.UploadEEPROMButton.Enabled = False
            EEPROMCopier.DownloadEEPROMButton.Enabled = False
            TemperatureTimers.IRS.Enabled = True
            TemperatureTimers.IRM.Enabled = True
            TemperatureTimers.IRH.Enabled = True
            TemperatureTimers.IRD.Enabled = True
            TemperatureTimers.IRW.Enabled = True
            TemperatureTimers.WipingS.Enabled = True
            TemperatureTimers.StationaryS.Enabled = True
            TemperatureTimers.WipingM.Enabled = True
            TemperatureTimers.WipingH.Enabled = True
            TemperatureTimers.StationaryM.Enabled = True
            TemperatureTimers.StationaryH.Enabled = True
            TemperatureTimers.WipingD.Enabled = True
            TemperatureTimers.WipingW.Enabled = True
            TemperatureTimers.StationaryD.Enabled = True
            TemperatureTimers.StationaryW.Enabled = True
            TemperatureTimers.TiltingS.Enabled = True
            TemperatureTimers.PanningS.Enabled = True
            TemperatureTimers.TiltingM.Enabled = True
            TemperatureTimers.TiltingH.Enabled = True
            TemperatureTimers.PanningM.Enabled = True
            TemperatureTimers.PanningH.Enabled = True
            TemperatureTimers.TiltingD.Enabled = True
            TemperatureTimers.TiltingW.Enabled = True
            TemperatureTimers.PanningD.Enabled = True
            TemperatureTimers.PanningW.Enabled = True
            TemperatureTimers.OnTourS.Enabled = True
            TemperatureTimers.SinceBuiltS.Enabled = True
            TemperatureTimers.OnTourM.Enabled = True
            TemperatureTimers.OnTourH.Enabled = True
            TemperatureTimers.SinceBuiltM.Enabled = True
            TemperatureTimers.SinceBuiltH.Enabled = True
            TemperatureTimers.OnTourD.Enabled = True
            TemperatureTimers.OnTourW.Enabled = True
            TemperatureTimers.SinceBuiltD.Enabled = True
            TemperatureTimers.SinceBuiltW.Enabled = True
            TemperatureTimers.GetTimersButton.Enabled = True
            TemperatureTimers.MaxHumidityLabel.Enabled = True
            TemperatureTimers.MinHumidityLabel.Enabled = True
            TemperatureTimers.CurrentHumidityLabel.Enabled = True
            TemperatureTimers.MaxTempLabel.Enabled = True
            TemperatureTimers.MinTempLabel.Enabled = True
            TemperatureTimers.CurrentTempLabel.Enabled = True
            TemperatureTimers.GetTemperatureButton.Enabled = True
            ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = True
            ReMapPelcoAux.ReMapAuxSetButton.Enabled = True
            ReMapPelcoAux.ReMapAuxFunctionList.Enabled = True
            ReMapPelcoAux.ReMapAuxNumberList.Enabled = True

            BrushedMotorParams.BrushedParamsStallRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = False
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = False
            BrushedMotorParams.BrushedParamsSetButton.Enabled = False
            BrushedMotorParams.BrushedParamsValueText.Enabled = False

            ' Thermal controls are enabled; the commands behind them are the ThermalCommand
            ' wrappers above.
            SettingsThermal.ThermalBrightnessButton.Enabled = True
            SettingsThermal.ThermalBrightnessText.Enabled = True
            SettingsThermal.ThermalContrastButton.Enabled = True
            SettingsThermal.ThermalContrastText.Enabled = True
            SettingsThermal.ThermalAGCLogarithmicRadio.Enabled = True
            SettingsThermal.ThermalAGCLinearRadio.Enabled = True
            SettingsThermal.ThermalAGCManualRadio.Enabled = True
            SettingsThermal.ThermalAGCAutoBrightRadio.Enabled = True
            SettingsThermal.ThermalAGCOnceBrightRadio.Enabled = True
            SettingsThermal.ThermalAGCHistogramRadio.Enabled = True
            SettingsThermal.ThermalColourIceFireRadio.Enabled = True
            SettingsThermal.ThermalColourColour2Radio.Enabled = True
            SettingsThermal.ThermalColourColour1Radio.Enabled = True
            SettingsThermal.ThermalColourSepiaRadio.Enabled = True
            SettingsThermal.ThermalColourIronBow2Radio.Enabled = True
            SettingsThermal.ThermalColourIronBow1Radio.Enabled = True
            SettingsThermal.ThermalColourGlowBowRadio.Enabled = True
            SettingsThermal.ThermalColourRainbowRadio.Enabled = True
            SettingsThermal.ThermalColourFusionRadio.Enabled = True
            SettingsThermal.ThermalColourBlackHotRadio.Enabled = True
            SettingsThermal.ThermalColourWhiteHotRadio.Enabled = True
            SettingsThermal.ThermalCloseShutterRadio.Enabled = True
            SettingsThermal.ThermalOpenShutterRadio.Enabled = True
            SettingsThermal.ThermalGainModeHighRadio.Enabled = True
            SettingsThermal.ThermalGainModeLowRadio.Enabled = True
            SettingsThermal.ThermalGainModeAutoRadio.Enabled = True
            SettingsThermal.ThermalImageFlipOffRadio.Enabled = True
            SettingsThermal.ThermalImageFlipOnRadio.Enabled = True
            SettingsThermal.ThermalPerformManualFFCButton.Enabled = True

            ' Sony set table controls are disabled: SendSonySetCommand is empty and
            ' ReadSonySetCommand returns Nothing, although CallSonySetPreset does send a preset
            ' recall.
            SettingsSonySet.SonySetCommand1List.Enabled = False
            SettingsSonySet.SonySetValue6Text.Enabled = False
            SettingsSonySet.SonySetValue7Text.Enabled = False
            SettingsSonySet.SonySetValue5Text.Enabled = False
            SettingsSonySet.SonySetValue8Text.Enabled = False
            SettingsSonySet.SonySetValue4Text.Enabled = False
            SettingsSonySet.SonySetValue9Text.Enabled = False
            SettingsSonySet.SonySetValue3Text.Enabled = False
            SettingsSonySet.SonySetValue10Text.Enabled = False
            SettingsSonySet.SonySetValue2Text.Enabled = False
            SettingsSonySet.SonySetOption7List.Enabled = False
            SettingsSonySet.SonySetOption1List.Enabled = False
            SettingsSonySet.SonySetValue1Text.Enabled = False
            SettingsSonySet.SonySetOption2List.Enabled = False
            SettingsSonySet.SonySetOption3List.Enabled = False
            SettingsSonySet.SonySetCommand10List.Enabled = False
            SettingsSonySet.SonySetOption4List.Enabled = False
            SettingsSonySet.SonySetCommand9List.Enabled = False
            SettingsSonySet.SonySetOption5List.Enabled = False
            SettingsSonySet.SonySetCommand8List.Enabled = False
            SettingsSonySet.SonySetOption6List.Enabled = False
            SettingsSonySet.SonySetCommand6List.Enabled = False
            SettingsSonySet.SonySetOption8List.Enabled = False
            SettingsSonySet.SonySetCommand5List.Enabled = False
            SettingsSonySet.SonySetOption9List.Enabled = False
            SettingsSonySet.SonySetCommand4List.Enabled = False
            SettingsSonySet.SonySetOption10List.Enabled = False
            SettingsSonySet.SonySetCommand3List.Enabled = False
            SettingsSonySet.SonySetCommand2List.Enabled = False
            SettingsSonySet.ClearSonySetTableButton.Enabled = False
            SettingsSonySet.SonySetCommand7List.Enabled = False
            SettingsSonySet.SaveSonySetFileButton.Enabled = False
            SettingsSonySet.SonySetPresetNumberList.Enabled = False
            SettingsSonySet.LoadSonySetFileButton.Enabled = False
            SettingsSonySet.CallSonySetPresetButton.Enabled = False
            SettingsSonySet.SetSonySetToMicButton.Enabled = False
            SettingsSonySet.GetSonySetFromMicButton.Enabled = False
            ' List change handling is turned back on only once every control and the baud list are
            ' in their final state.
            Camset.EnableListChanges = True
        End Sub


        Public Sub GetMicStatus() Implements Control.GetMicStatus
            'Not possible on this MIC
        End Sub


        ''' <summary>
        ''' Auto-home targets: preset 34 for home to a preset, 35 for home to a tour and 36 for off.
        ''' </summary>
        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
            LearnPreset(AUTOHOME_PRESET1_PRESET)
        End Sub

        Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
            LearnPreset(AUTOHOME_SEQUENCE_PRESET)
        End Sub

        Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
        End Sub

        Public Sub AutoHomeOff() Implements Control.AutoHomeOff
            LearnPreset(AUTOHOME_OFF_PRESET)
        End Sub


        ''' <summary>
        ''' Sends preset 43, the same value as AUTO_ALARM_GOTO_PRESET and AUTOHOME_5M_PRESET.
        ''' Seconds isn't used, so every call sends the same frame.
        ''' </summary>
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub

        ''' <summary>
        ''' Remaps an aux by storing preset 31 twice, then AuxNumber + 1 and AuxFunction + 1 as
        ''' preset numbers, each in a frame of its own. Example: aux 0 to function 2 sends presets
        ''' 31, 31, 1 and 3.
        ''' </summary>
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
            'This is modified to allow a simple value in 
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(AuxNumber + 1)
            LearnPreset(AuxFunction + 1)
        End Sub

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
            'No Sony set commands on this mic
        End Sub

        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            'No Sony set commands on this mic
            Return Nothing
        End Function

        ''' <summary>
        ''' Recalls camera command preset 240 + (PresetNumber - 1), so 1 gives 240 and 3 gives 242.
        ''' </summary>
        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            GotoPreset(CAMERA_COMMAND_PRESET1 + (PresetNumber - 1))
        End Sub

        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
            'Not implemented on this MIC
        End Sub

        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter
            'Not implemented on this MIC
        End Sub

        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
            'Not implemented on this MIC
        End Sub

        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
            'Not implemented on this MIC
        End Sub

        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
            'Not implemented on this MIC
        End Sub

        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
            'Not implemented on this MIC
        End Sub

        'Privacy Zone Related Stuff - This is not implemented in the MIC
        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
        End Function

        ''' <summary>
        ''' The Privacy4 functions assign nothing, so they return their types' default values.
        ''' </summary>
        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
        End Function

        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
        End Sub

        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand
        End Sub

        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand
        End Sub

        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks
        End Sub

        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
        End Sub

        ''' <summary>
        ''' Each mounting configuration sends two privacy commands: 0x50 with a mode value, then
        ''' 0x08 with 6 or 7. Upright sends 1 then 7, Canted 3 then 7, and Inverted 2 then 6.
        ''' </summary>
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            PrivacyCommand(&H50, &H1)
            PrivacyCommand(&H8, &H7)
        End Sub

        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            PrivacyCommand(&H50, &H3)
            PrivacyCommand(&H8, &H7)
        End Sub

        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            PrivacyCommand(&H50, &H2)
            PrivacyCommand(&H8, &H6)
        End Sub

        ''' <summary>
        ''' InvertedIR sends exactly the same two frames as Canted.
        ''' </summary>
        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            PrivacyCommand(&H50, &H3)
            PrivacyCommand(&H8, &H7)
        End Sub

        Public Sub EFlipOn() Implements Control.EFlipOn
            'No autoflip function but can be used with EFlip Method
        End Sub

        Public Sub EFlipOff() Implements Control.EFlipOff
            'No eflip function but can be used with EFlip Method
        End Sub

        ''' <summary>
        ''' Empty, so generic aux commands send nothing here, and SetupForm disables the aux value
        ''' box and on/off buttons. Specific auxes go through TurnOnAux and TurnOffAux instead.
        ''' </summary>
        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

        End Sub

        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
        End Sub

        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
        End Sub
    End Class
End Module
