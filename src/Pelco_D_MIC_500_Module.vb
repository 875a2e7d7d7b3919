''' <summary>
''' Drives a pan-tilt-zoom camera over the Pelco-D serial protocol for the tool's forms, through a
''' class that implements the Control interface. Every command that transmits puts its payload in
''' the shared Data field and calls Send. Send adds the 255 sync byte, the address from
''' Camset.CurrentAddress and the checksum, transmits, then blocks in WaitForResponse. Reply bytes
''' arrive one at a time in ReceiveData, which builds them into the shared Response field that
''' WaitForResponse polls, so parsers read Response only after Send returns True. Most settings go
''' out as set-preset or aux commands with fixed numbers, and results are written straight onto the
''' forms.
''' </summary>
Module Pelco_D_MIC_500_Module

    ''' <summary>
    ''' Holds both the outgoing motion state that ManualControl reads and the receive state machine
    ''' (Response, MessageType, PreviousByte, ResponseLength). Data and Response are single buffers
    ''' that every Send and every wait rewrites, so only one command can be in flight at a time.
    ''' </summary>
    Public Class Pelco_D_MIC_500
        Implements Control

        ''' <summary>
        ''' Upper bound of the speed byte that ScaleSpeed produces; percentage speeds from the forms
        ''' are mapped onto the range 1 to 63.
        ''' </summary>
        Private Const MaxSpeed As Integer = 63
        ''' <summary>
        ''' Returned to callers by MaxPreset; GotoPreset and LearnPreset do not check their preset
        ''' numbers against it.
        ''' </summary>
        Private Const MaxPresetNo As Integer = 15

        ''' <summary>
        ''' States of the ReceiveData state machine, held in MessageType: Nothing between messages,
        ''' Boot for text lines that begin LF CR, and Reply for data that WaitForResponse counts by
        ''' length.
        ''' </summary>
        Private Const MessageTypeNothing As Integer = 0
        Private Const MessageTypeBoot As Integer = 1
        Private Const MessageTypeReply As Integer = 2

        ' homes
        Private Const HOME_POSITION As Integer = 1
        ' Implemented locally
        Private Const WASHWIPE_PRESET As Integer = 62
        Private Const AUTO_ALARM_GOTO_PRESET As Integer = 63
        Private Const MULTI_ALARM_PRESET As Integer = 50
        ' end stop programming
        Private Const FIND_END_STOPS As Integer = 98
        Private Const SHOW_STARTUP_MESS As Integer = 99

        ' on/off commands
        Private Const IR_ILLUMINATION_ON_PRESET As Integer = 178
        Private Const IR_ILLUMINATION_OFF_PRESET As Integer = 179
        Private Const E_FLIP_ON_PRESET As Integer = 180
        Private Const E_FLIP_OFF_PRESET As Integer = 181

        ' privacy configuration
        Private Const PRIVACY_UPRIGHT_PRESET As Integer = 182
        Private Const PRIVACY_CANTED_PRESET As Integer = 183
        Private Const PRIVACY_INVERTED_PRESET As Integer = 184
        Private Const PRIVACY_INVERTED_IR_PRESET As Integer = 185

        Private Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 188
        Private Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 189
        Private Const TILT_REVERSE_ON_PRESET As Integer = 190
        Private Const TILT_REVERSE_OFF_PRESET As Integer = 191
        Private Const PHOTOCELL_IR_ON_PRESET As Integer = 192
        Private Const PHOTOCELL_IR_OFF_PRESET As Integer = 193
        ' Insert into the relevant presets to get the function
        Private Const PAN_REVERSE_ON_PRESET As Integer = 194
        Private Const PAN_REVERSE_OFF_PRESET As Integer = 195
        Private Const AUTO_IR_ON_PRESET As Integer = 196
        Private Const AUTO_IR_OFF_PRESET As Integer = 197
        Private Const INTERMITANT_WIPE_ON_PRESET As Integer = 198
        Private Const INTERMITANT_WIPE_OFF_PRESET As Integer = 199

        Private Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 200
        Private Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 201
        Private Const NONDWELL_TOP_LEFT_PRESET As Integer = 202
        Private Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 203
        'autohome
        Private Const AUTOHOME_PRESET1_PRESET As Integer = 204
        Private Const AUTOHOME_SEQUENCE_PRESET As Integer = 205
        Private Const AUTOHOME_PATTERN_PRESET As Integer = 215
        Private Const AUTOHOME_OFF_PRESET As Integer = 206

        Private Const MULTI_ALARM_ON_PRESET As Integer = 207
        Private Const MULTI_ALARM_OFF_PRESET As Integer = 208

        Private Const DIGITAL_ZOOM_DISABLE As Integer = 209
        Private Const DIGITAL_ZOOM_ENABLE As Integer = 210

        Private Const SET_TOUR1_PRESET As Integer = 211
        Private Const SET_TOUR6_PRESET As Integer = 216

        Private Const AUTOFLIP_ON_PRESET As Integer = 217
        Private Const AUTOFLIP_OFF_PRESET As Integer = 218

        Private Const WASHWIPE_ON_PRESET As Integer = 219
        Private Const WASHWIPE_OFF_PRESET As Integer = 220

        ''' <summary>
        ''' The privacy commands use set-preset numbers 221 to 235. PRIVACY_SET_CURSOR and
        ''' PRIVACY_SET_WHOLE have the same values as the two ends of the range.
        ''' </summary>
        Private Const PRIVACY_PRESET_START As Integer = 221
        Private Const PRIVACY_PRESET_END As Integer = 235
        Private Const PRIVACY_SET_WHOLE As Integer = 235
        Private Const PRIVACY_CLEAR_WHOLE As Integer = 234
        Private Const PRIVACY_UNCOVER_ALL As Integer = 233
        Private Const PRIVACY_REPLACE_ALL As Integer = 232
        Private Const PRIVACY_SHOW_STYLE As Integer = 231
        Private Const PRIVACY_HIDE_STYLE As Integer = 230
        Private Const PRIVACY_SET_STYLE As Integer = 229
        Private Const PRIVACY_SET_CENTRAL As Integer = 228
        Private Const PRIVACY_CLEAR_CENTRAL As Integer = 227
        Private Const PRIVACY_SHOW_CURSOR As Integer = 226
        Private Const PRIVACY_HIDE_CURSOR As Integer = 225
        Private Const PRIVACY_SAVE_PARAMETER As Integer = 224
        Private Const PRIVACY_LOAD_PARAMETER As Integer = 223
        Private Const PRIVACY_INIT_PARAMETER As Integer = 222

        Private Const PRIVACY_SET_CURSOR As Integer = 221

        Private Const AUTO_ALARM_ON_PRESET As Integer = 236
        Private Const AUTO_ALARM_OFF_PRESET As Integer = 237
        Private Const AUTO_LOWLIGHT_ON_PRESET As Integer = 238
        Private Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 239

        ''' <summary>
        ''' Base of the camera-command presets that CallSonySetPreset reaches with GotoPreset,
        ''' counting up from 240.
        ''' </summary>
        Private Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Private Const CAMERA_COMMAND_PRESET10 As Integer = 250

        Private Const CAMERA_RECALIBRATE_PRESET As Integer = 251
        ''' <summary>
        ''' Apart from its name, Send uses this value 255 as the first byte of every frame and as
        ''' the mask that keeps the checksum within one byte. ReceiveData treats an incoming 255
        ''' between messages as the start of a reply.
        ''' </summary>
        Private Const RESET_PRESETS_PRESET As Integer = 255

        ''' <summary>
        ''' MENU_ON_PRESET, START_UP_TEST_PRESET and the four tour-start numbers are sent with
        ''' GotoPreset, not LearnPreset, unlike most setting presets in this class.
        ''' </summary>
        Private Const MENU_ON_PRESET As Integer = 85
        Private Const START_UP_TEST_PRESET As Integer = 86
        Private Const PATTERN_ONE_PLAY_PRESET As Integer = 87
        Private Const PATTERN_ONE_STOP_PRESET As Integer = 88
        Private Const PATTERN_ONE_RECORD_PRESET As Integer = 89
        Private Const PATTERN_TWO_PLAY_PRESET As Integer = 90
        Private Const PATTERN_TWO_STOP_PRESET As Integer = 91
        Private Const PATTERN_TWO_RECORD_PRESET As Integer = 92
        Private Const PRESET_TOUR_1_START_PRESET As Integer = 93
        Private Const PRESET_TOUR_2_START_PRESET As Integer = 94
        Private Const PRESET_TOUR_3_START_PRESET As Integer = 95
        Private Const PRESET_TOUR_4_START_PRESET As Integer = 96
        Private Const SEQUENCE_RECORD_PRESET As Integer = 48
        Private Const SEQUENCE_RECORD_STOP_PRESET As Integer = 49

        ''' <summary>
        ''' The value 43 is used twice: SetAutoHomeTime sends it as a preset number, and PotTest
        ''' passes it to Send as the expected reply length in characters.
        ''' </summary>
        Private Const AUTOHOME_5M_PRESET As Integer = 43
        ''' <summary>
        ''' These two have the same values as START_UP_TEST_PRESET and PATTERN_ONE_PLAY_PRESET, so
        ''' searching by number finds both.
        ''' </summary>
        Private Const PTZ_SCALE_ON_PRESET As Integer = 86
        Private Const PTZ_SCALE_OFF_PRESET As Integer = 87
        ''' <summary>
        ''' ReMapAux sends this number twice before the aux and function numbers.
        ''' </summary>
        Private Const REMAP_AN_AUX As Integer = 31
        ''' <summary>
        ''' ChangeAddress sends this number twice before the new address.
        ''' </summary>
        Private Const ADDRESS_CHANGE_PRESET As Integer = 60
        Private Const BAUD_2400 As Integer = 28
        Private Const BAUD_4800 As Integer = 41
        Private Const BAUD_9600 As Integer = 40
        ''' <summary>
        ''' Single-bit masks in groups of eight (1 to 128), so each group covers the bits of one
        ''' byte. The series restarts at 1 for MULTI_ALARM and again for HOME_TO_PRESET.
        ''' </summary>
        Private Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1
        Private Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2
        Private Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4
        Private Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8
        Private Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = 16
        Private Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = 32
        Private Const GET_MIC_SETTINGS_WASHWIPE As Integer = 64
        Private Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = 128
        Private Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1
        Private Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2
        Private Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4
        Private Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8
        Private Const GET_MIC_SETTINGS_AUTOFLIP As Integer = 16
        Private Const GET_MIC_SETTINGS_AUTO_IR As Integer = 32
        Private Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = 64
        Private Const GET_MIC_SETTINGS_AUTOHOME As Integer = 128
        Private Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1

        ''' <summary>
        ''' Payload of the command being built. Each command method overwrites it before calling
        ''' Send. Send reassigns only its own parameter, so after a call this field still holds the
        ''' unframed payload.
        ''' </summary>
        Private Data As String
        Private HexSpeed As String
        ''' <summary>
        ''' Motion flags read by ManualControl to build its two command bytes. They persist between
        ''' calls: Up followed by Left leaves both TiltOn and PanOn set, so the second frame asks
        ''' for diagonal movement. Only StopMic clears them.
        ''' </summary>
        Private FocusFarBit As Boolean
        Private ZoomOn As Boolean
        Private ZoomOutBit As Boolean
        Private TiltOn As Boolean
        Private TiltDown As Boolean
        Private PanOn As Boolean
        Private PanRight As Boolean
        Private CloseIris As Boolean
        Private StopIris As Boolean = True
        Private FocusOn As Boolean
        ''' <summary>
        ''' Reply text built byte by byte by ReceiveData. WaitForResponse empties it at the start of
        ''' every wait, and parsers such as PotTest and GetTimers index into it with 1-based Mid
        ''' positions.
        ''' </summary>
        Private Response As String
        ''' <summary>
        ''' Last byte ReceiveData processed, used to spot the line feed that must come before a new
        ''' message. The early Exit Sub branches leave it unchanged.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Current ReceiveData state, one of the MessageType constants; every line feed that closes
        ''' a message sets it back to Nothing.
        ''' </summary>
        Private MessageType As Byte
        ''' <summary>
        ''' Byte count of the current message: set to 0 when a boot line starts, 2 when a reply
        ''' starts, and incremented only in the boot branch.
        ''' </summary>
        Private ReceiveCount As Integer
        ''' <summary>
        ''' Expected reply length while WaitForResponse is waiting, and 0 otherwise. ReceiveData
        ''' keeps a line feed inside a reply as data until Response reaches this length.
        ''' </summary>
        Private ResponseLength As Integer
        Private ResponseSaved As Boolean
        ''' <summary>
        ''' Selects what the next PotTest call does. At 0 it polls the motor readings; values 1 to 9
        ''' send one command, after which PotTest sets this back to 0.
        ''' </summary>
        Private PotTestControl As Integer
        ''' <summary>
        ''' Percentages stored by the direction methods and scaled only when ManualControl runs.
        ''' They keep their last value after StopMic, but ManualControl sends 0 for any axis whose
        ''' flag is off.
        ''' </summary>
        Private PanSpeed As Integer
        Private TiltSpeed As Integer
        Private CommsDirection As Byte = 2
        Private StartCommsSelection As Integer
        ''' <summary>
        ''' Set by CancelCommsTest and cleared when TestMicComms starts. TestMicComms checks it
        ''' before each repetition, so a cancel takes effect at the next repetition, not in the
        ''' middle of one.
        ''' </summary>
        Private TestCancelled As Boolean
        Private XPos As Integer
        Private Aux As Char

        ''' <summary>
        ''' Home is stored as preset 1, the same preset that PotTest case 6 learns.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition

            LearnPreset(HOME_POSITION)

        End Sub

        Public Function GetPosition() As MICPosition Implements Control.GetPosition
            Dim NewPosition As MICPosition

            Return NewPosition

        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub

        ''' <summary>
        ''' Sends command byte 'w' with the two given bytes as data. The thermal methods below call
        ''' it twice in a row. In the first frame the first data byte is the same for every method
        ''' of one family (for example &amp;H10 for each colour), and in the second frame it carries
        ''' the chosen value.
        ''' </summary>
        Public Sub ThermalCommand(ByVal CommandByte1 As Byte, ByVal CommandByte2 As Byte)

            Data = Chr(0) & "w" & Chr(CommandByte1) & Chr(CommandByte2)

            ' The result of Send is discarded, so a missing or short reply has no effect here.
            Send(Data, 4)

        End Sub

        ''' <summary>
        ''' Does one step each time it is called, chosen by PotTestControl. Case 0 polls and
        ''' displays the motor readings, and cases 1 to 9 send a single movement or preset command
        ''' and then return control to polling.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest

            Select Case PotTestControl

                Case 0

                    ' Command byte '{' with zero data requests the readings. The reply is hex
                    ' text, which is parsed below as four characters per field.
                    Data = Chr(0) & "{" & Chr(0) & Chr(0)

                    ' The constant is used here only for its value: Send waits for exactly 43
                    ' characters, and the last field read below sits at positions 40 to 43.
                    If Send(Data, AUTOHOME_5M_PRESET) Then

                        'Interpret the response
                        Dim PanPosition As Integer
                        ' These locals hide the PanSpeed and TiltSpeed fields within this block,
                        ' so a poll never changes the speeds that ManualControl sends.
                        Dim PanSpeed As Integer
                        Dim BatteryTimer As Integer
                        Dim TiltPosition As Integer
                        Dim PanPWM As Integer
                        Dim TiltPWM As Integer
                        Dim TiltSpeed As Integer
                        Dim PSULevel As Single

                        ' Each field is four hex characters at a fixed 1-based position. For
                        ' example, if characters 12 to 15 are 01F4, PanSpeed becomes 500. Val
                        ' stops at the first character that is not a hex digit.
                        TiltPosition = Val("&H" & Mid(Response, 36, 4))
                        PanPWM = Val("&H" & Mid(Response, 16, 4))
                        PanSpeed = Val("&H" & Mid(Response, 12, 4))
                        TiltPWM = Val("&H" & Mid(Response, 32, 4))
                        PanPosition = Val("&H" & Mid(Response, 20, 4))
                        TiltSpeed = Val("&H" & Mid(Response, 28, 4))
                        BatteryTimer = Val("&H" & Mid(Response, 40, 4))

                        ' The scale depends on which control card is selected. With the 6E radio,
                        ' a raw value of 1000 gives 1000*2/100 = 20.00 V; otherwise it gives
                        ' 1000*0.04981 = 49.81 V.
                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked Then
                            PSULevel = (BatteryTimer * 2) / 100
                        Else
                            PSULevel = (BatteryTimer * 0.04981)
                        End If

                        'Keep track of min and max values
                        If PanPWM < Camset.MinPanPWM Then Camset.MinPanPWM = PanPWM
                        ' The extremes and the totals live on Camset, so they accumulate across
                        ' every poll rather than being reset for each call.
                        If PanPWM > Camset.MaxPanPWM Then Camset.MaxPanPWM = PanPWM
                        If TiltPWM < Camset.MinTiltPWM Then Camset.MinTiltPWM = TiltPWM
                        If TiltPWM > Camset.MaxTiltPWM Then Camset.MaxTiltPWM = TiltPWM

                        'Calculate rolling average
                        Camset.PotTestReading += 1
                        ' The result is the mean of all readings so far, not of a sliding window.
                        ' After PWM readings of 100, 200 and 300, PWMCount is 3 and the average is
                        ' 200.
                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += PanPWM
                        Camset.TiltPWMTotal += TiltPWM
                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount

                        ' Format with an empty pattern gives plain number text; only the PSU level
                        ' uses a fixed two-decimal pattern.
                        MotorTestMain.PanPosLabel.Text = Format(PanPosition, "")
                        MotorTestMain.PanPWMLabel.Text = Format(PanPWM, "")
                        MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed, "")
                        MotorTestMain.TiltPosLabel.Text = Format(TiltPosition, "")
                        MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM, "")
                        MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed, "")
                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")
                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")
                        MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") & " V"

                        'Write data to XML file
                        MotorTestMain.WritePotTestToXML(Camset.PWMCount, PanPosition, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                        'Plot on graph
                        MotorTestMain.PlotGraph(Camset.PotTestReading, PanPosition, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                    Else
                        ' A failed poll waits 500 ms, so the next call does not poll again at
                        ' once, and clears any partial reply.
                        Camset.Delay(500) '500ms delay

                        Response = ""
                    End If

                Case 1
                    ' Cases 1 to 4 start moving at the speed on the motor-test track bar. The
                    ' motion flags stay set while later calls poll, and nothing here sends a stop
                    ' until case 5 calls StopMic.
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
                    ' Cases 6 to 9 learn or go to presets 1 and 2. Case 6 therefore overwrites the
                    ' same preset that LearnHomePosition stores.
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
        ''' Feeds one received byte into a small state machine. A line feed followed by a carriage
        ''' return opens a boot text line. A line feed followed by any other byte, or a 255 while no
        ''' message is open, opens a reply. Bytes are then appended until a line feed closes the
        ''' message, except that a line feed inside a reply that WaitForResponse is still counting
        ''' is kept as data.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

            Dim Position As Integer = 0
            Dim TempString As String = ""

            ' Every byte goes to Communications.Receive before any state handling, including bytes
            ' that the state machine then drops.
            Communications.Receive(CharToHex(Receive))

            ' Any received 10 ends the current message and empties Response, except inside a reply
            ' that WaitForResponse is still waiting to complete, where it is data.
            If Receive = 10 And Not (MessageType = MessageTypeReply And Len(Response) < ResponseLength) Then ' Line Feed

                ' A completed boot line is searched for the address report before it is appended
                ' to the boot message text.
                If MessageType = MessageTypeBoot Then

                    ' Find the camera address response string "PELCO-D PTZ ID is:"

                    Position = InStr(Response, "ID is:")

                    ' InStr returns the 1-based position of 'I', so Position+6 to Position+8 are
                    ' the three characters right after the colon. Only digits among them are kept:
                    ' 'ID is:12 ' yields '12' and 'ID is: 7' yields '7'.
                    If Position > 0 Then

                        For Counter As Integer = 1 To 3

                            If Mid(Response, Position + 5 + Counter, 1) Like "[0-9]" Then
                                TempString = TempString & Mid(Response, Position + 5 + Counter, 1)
                            End If

                        Next
                        ' Clearing BootMessage first means the text box restarts with the line
                        ' that reported the address. The statement below then appends that line.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = TempString

                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbCrLf

                End If
                ' Every line feed outside a pending reply resets the message state. A reply that
                ' arrives while no wait has set ResponseLength is therefore dropped at its first
                ' line feed.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing

            End If

            ' A message can begin only on the byte after a line feed. A carriage return makes it a
            ' boot line. Any other byte starts a reply that already holds the line feed and this
            ' byte, which is why ReceiveCount starts at 2.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then ' Line feed

                If Receive = 13 Then 'Carriage return
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                Else

                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) & Chr(Receive)
                    ReceiveCount = 2

                End If

                ' Leaving here skips the PreviousByte update at the end, so PreviousByte still
                ' holds 10 when the next byte arrives.
                Exit Sub

            ElseIf MessageType = MessageTypeNothing And Receive = RESET_PRESETS_PRESET Then

                ' Must be the command echo - Ignore

                MessageType = MessageTypeReply
                ' Response starts with the 255 itself, so the length WaitForResponse counts
                ' includes that byte.
                Response = Chr(Receive)

                Exit Sub

            Else

                If MessageType = MessageTypeBoot Then

                    ' Boot lines keep only printable ASCII from 32 to 127, so carriage returns and
                    ' other control bytes are left out. ReceiveCount still counts every byte.
                    If Receive >= Asc(" ") And Receive <= 127 Then
                        Response = Response & Chr(Receive)
                    End If

                    ReceiveCount = ReceiveCount + 1

                End If


                ' Replies keep every byte, including control bytes and, while a wait is pending,
                ' line feeds.
                If MessageType = MessageTypeReply Then
                    Response = Response & Chr(Receive)
                End If

            End If

            ' A byte that arrives with no message open, does not follow a line feed and is not 255
            ' reaches only this line and is otherwise discarded.
            PreviousByte = Receive

        End Sub

        ''' <summary>
        ''' Blocks the caller while pumping the Windows Forms message queue with
        ''' Application.DoEvents. It waits until Response holds NumberOfBytes characters or WaitmS
        ''' milliseconds pass, and returns True only when the length matches exactly.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean

            Dim Counter As Integer
            Dim StartTime As Double

            ' In two-wire mode no reply is read. The method only pauses for 50 ms, and because
            ' nothing assigns its result it returns False, so every caller skips its reply
            ' parsing.
            If Not CamsetSettings.TwoWire.Checked Then

                ' Send calls this after transmitting, so Response is cleared after the frame has
                ' gone out. ResponseLength tells ReceiveData to keep line feeds as data until this
                ' many bytes have arrived.
                Response = ""
                ResponseLength = NumberOfBytes
                ' DateAndTime.Timer counts seconds since midnight. Adding 86400 and taking Mod
                ' 86400 keeps the elapsed time correct across midnight: started at 86399.9 and
                ' read at 0.2, it gives 0.3 s. WaitmS/1000 converts the limit to seconds, so 500
                ' becomes 0.5.
                StartTime = DateAndTime.Timer

                ' wait until the reply is complete or the time is up
                While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < WaitmS / 1000
                    Application.DoEvents()
                End While
                ' Set back to 0 so that, once the wait is over, a line feed ends a message again.
                ResponseLength = 0

                ' The loop also stops when Response grows past NumberOfBytes, and this test then
                ' fails, so an over-long reply counts as a failure.
                If Len(Response) = NumberOfBytes Then

                    ' For a good reply, the status label lists each byte through CharToHex,
                    ' separated by commas.
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For Counter = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text &= CharToHex(Asc(Mid(Response, Counter, 1))) & ","
                    Next

                    WaitForResponse = True
                Else
                    WaitForResponse = False
                End If

            Else

                StartTime = DateAndTime.Timer
                ' A fixed 50 ms pause, timed with the same midnight-safe elapsed-time calculation
                ' used above.
                While ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < 0.05
                    Application.DoEvents()
                End While

            End If

        End Function

        ''' <summary>
        ''' Stores the action for the next PotTest call. PotTest sets it back to 0 after any of
        ''' cases 1 to 9, so a value set here runs only once.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

            PotTestControl = Control

        End Sub

        ''' <summary>
        ''' Reports MaxPresetNo, 15. The setting methods send preset numbers far above this through
        ''' the same preset calls.
        ''' </summary>
        Public Function MaxPreset() As Integer Implements Control.MaxPreset

            MaxPreset = MaxPresetNo

        End Function

        ''' <summary>
        ''' Go-to-preset frame: command bytes 0 and 7, with the preset in the second data byte, so
        ''' only 0 to 255 can be addressed. Preset 5 at address 1 goes out as FF 01 00 07 00 05 0D.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = Chr(0) & Chr(7) & Chr(0) & Chr(Preset)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Set-preset frame using command 3. Besides storing positions, it is the channel for most
        ''' settings in this class, each of which calls it with a fixed number from the constants
        ''' above.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            Data = Chr(0) & Chr(3) & Chr(0) & Chr(Preset)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Aux on uses command 9 and aux off uses command 11, with the aux number in the last data
        ''' byte. The feature methods below use aux 1 for focus, 2 for digital zoom, 3 for iris, 4
        ''' for IR, 5 for wiper, 6 for washer and 7 for on-screen data.
        ''' </summary>
        Public Sub TurnOnAux(ByVal AuxNumber As Byte)
            Data = Chr(0) & Chr(9) & Chr(0) & Chr(AuxNumber)
            Send(Data, 4)
        End Sub

        Public Sub TurnOffAux(ByVal AuxNumber As Byte)
            Data = Chr(0) & Chr(11) & Chr(0) & Chr(AuxNumber)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Maps a percentage onto 1 to 63. (63/100)*SpeedPercent is a Double that is rounded to
        ''' Integer with banker's rounding. So 50 gives 31.5, which rounds to 32; 1 gives 0.63,
        ''' which rounds to 1; 0 is raised to 1; and 150 gives 94.5, which rounds to 94 and is
        ''' capped at 63.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            ScaleSpeed = (MaxSpeed / 100) * SpeedPercent
            If ScaleSpeed < 1 Then ScaleSpeed = 1
            If ScaleSpeed > MaxSpeed Then ScaleSpeed = MaxSpeed

        End Function

        ''' <summary>
        ''' Frames a payload, transmits it and waits for the reply. It returns WaitForResponse's
        ''' result, so it is True only when exactly ResponseLength characters come back within
        ''' Camset.DefaultWait milliseconds.
        ''' </summary>
        Public Function Send(ByVal Data As String, ByVal ResponseLength As Byte) As Boolean

            ' Pelco-D consists of the following bytes :
            ' Address
            ' Command 1
            ' Command 2
            ' Data 1
            ' Data 2
            ' Checksum
            Dim CurrentAddress As String

            ' The address text passes through Val, then CharToHex, then back through Val with an
            ' &H prefix to become the address byte. A blank or non-numeric field gives 0 from Val.
            CurrentAddress = CharToHex(CInt(Val(Camset.CurrentAddress.Text)))
            ' The frame becomes 255, then the address, then the caller's payload. Only the
            ' parameter is reassigned here, so the Data field keeps the unframed payload.
            Data = Chr(RESET_PRESETS_PRESET) & Chr(Val("&H" & CurrentAddress)) & Data

            ' calc checksum
            Dim ChkSum As Integer = 0
            ' The checksum adds every byte after the 255 and masks to one byte at each step, which
            ' equals the sum modulo 256. For FF 01 00 07 00 05 the sum is 13, so 0D is appended.
            ' For address 200 and payload 00 07 00 64 the sum is 200+7+100 = 307, which gives 51
            ' (33 hex).
            For Counter As Integer = 2 To Len(Data)
                ChkSum += Asc(Mid(Data, Counter, 1))
                ChkSum = ChkSum And RESET_PRESETS_PRESET
            Next
            ' add checksum to data packet
            Data = Data & Chr(ChkSum)

            ' attempt to send
            Communications.Transmit(Data)
            ' wait for a response
            Send = WaitForResponse(Camset.DefaultWait, ResponseLength)

        End Function

        ''' <summary>
        ''' Rebuilds the whole motion command from the flag fields on every call, so each frame
        ''' carries the combined state of all axes, not only the one that changed. Byte 1 holds
        ''' auto-pan (16), iris close (4) or open (2), and focus near (1). Byte 2 holds focus far
        ''' (128), zoom out (64) or in (32), tilt down (16) or up (8), and pan left (4) or right
        ''' (2). The pan and tilt speeds follow.
        ''' </summary>
        Public Sub ManualControl()
            ' Set up the two manual control bytes

            Dim [Byte] As Integer = 0

            'Byte 1
            If (AuxQuickStart.AutoPanCheck.Checked) Then
                ' Auto-pan is added to every motion frame while its check box is ticked, not only
                ' when AutoPan is called.
                [Byte] += 16
            End If
            ' StopIris starts True and StopMic sets it again; only IrisOpen and IrisClose clear it,
            ' so only their commands carry an iris value.
            If (Not StopIris) Then
                ' CloseIris chooses between the two iris bits, so at most one of them is ever set.
                If (CloseIris) Then
                    [Byte] += 4
                Else
                    [Byte] += 2
                End If
            End If
            ' Focus near sets bit 0 of byte 1, while focus far sets bit 7 of byte 2, so only one
            ' of the two bytes carries focus at a time.
            If (FocusOn) Then
                If (Not FocusFarBit) Then
                    [Byte] += 1
                End If
            End If
            Data = Chr([Byte])

            'Byte 2
            [Byte] = 0
            If (FocusOn) Then
                If (FocusFarBit) Then
                    [Byte] += 128
                End If
            End If
            If (ZoomOn) Then
                If (ZoomOutBit) Then
                    [Byte] += 64
                Else
                    [Byte] += 32
                End If
            End If
            If (TiltOn) Then
                If (TiltDown) Then
                    [Byte] += 16
                Else
                    [Byte] += 8
                End If
            End If
            If (PanOn) Then
                If (PanRight) Then
                    [Byte] += 2
                Else
                    [Byte] += 4
                End If
            End If
            Data = Data & Chr([Byte])

            'Pan Speed
            [Byte] = 0
            ' An axis whose flag is off sends speed 0, even if an old percentage is still stored.
            If (PanOn) Then [Byte] = ScaleSpeed(PanSpeed)
            Data = Data & Chr([Byte])

            'Tilt Speed
            [Byte] = 0
            ' Example: Up(50) alone, with auto-pan unticked, sends 00 08 00 20. That is the
            ' tilt-up bit 8, pan speed 0, and tilt speed ScaleSpeed(50) = 32, which is 20 hex.
            If (TiltOn) Then [Byte] = ScaleSpeed(TiltSpeed)
            Data = Data & Chr([Byte])


            ' The reply result is ignored, so motion commands give no feedback when a frame goes
            ' unanswered.
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Each direction method sets only its own axis. Calling Up after Left keeps the pan and
        ''' adds tilt, while Up after Down just flips TiltDown.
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
        ''' Clears every motion flag and sets StopIris, so the frame it sends has both speeds at
        ''' zero and command bits only for auto-pan, if ticked.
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
        ''' The iris is pulsed: one frame with the open bit is sent, then StopMic at once, which
        ''' also stops any pan, tilt, zoom or focus in progress. IrisClose does the same with the
        ''' close bit.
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

        ''' <summary>
        ''' Follows the check box at the moment of the call: ticked sends aux 5 on, unticked sends
        ''' aux 5 off. Washer, IR and DigitalZoom work the same way with their own aux numbers.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper

            If AuxQuickStart.WiperCheck.Checked Then
                TurnOnAux(5)
            Else
                TurnOffAux(5)
            End If

        End Sub

        Public Sub PTZScale() Implements Control.PTZScale

        End Sub

        Public Sub Washer() Implements Control.Washer

            If AuxQuickStart.WasherCheck.Checked Then
                TurnOnAux(6)
            Else
                TurnOffAux(6)
            End If

        End Sub

        Public Sub IR() Implements Control.IR


            If AuxQuickStart.IRCheck.Checked Then
                TurnOnAux(4)
            Else
                TurnOffAux(4)
            End If


        End Sub

        Public Sub DigitalZoom() Implements Control.DigitalZoom


            If AuxQuickStart.DZCheck.Checked Then
                TurnOnAux(2)
            Else
                TurnOffAux(2)
            End If



        End Sub

        ''' <summary>
        ''' Resends the current motion state. ManualControl reads AutoPanCheck itself, so this
        ''' pushes the new check box state out together with whatever movement is active.
        ''' </summary>
        Public Sub AutoPan() Implements Control.AutoPan

            ManualControl()

        End Sub

        ''' <summary>
        ''' This method and the on/off methods that follow each send one set-preset command whose
        ''' number selects the setting. None of them reads a reply.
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

        Public Sub AutoFlipOn() Implements Control.AutoFlipOn

            LearnPreset(AUTOFLIP_ON_PRESET)

        End Sub

        Public Sub AutoFlipOff() Implements Control.AutoFlipOff

            LearnPreset(AUTOFLIP_OFF_PRESET)

        End Sub

        Public Sub PhotocellIROn() Implements Control.PhotocellIROn

            LearnPreset(PHOTOCELL_IR_ON_PRESET)

        End Sub

        Public Sub PhotocellIROff() Implements Control.PhotocellIROff

            LearnPreset(PHOTOCELL_IR_OFF_PRESET)

        End Sub

        Public Sub CameraPowerOn() Implements Control.CameraPowerOn

            ' FUNCTIONALITY UNAVAILABLE

        End Sub

        Public Sub CameraPowerOff() Implements Control.CameraPowerOff

            ' FUNCTIONALITY UNAVAILABLE

        End Sub

        Public Sub AutoIROn() Implements Control.AutoIROn

            LearnPreset(AUTO_IR_ON_PRESET)

        End Sub

        Public Sub AutoIROff() Implements Control.AutoIROff

            LearnPreset(AUTO_IR_OFF_PRESET)


        End Sub

        ''' <summary>
        ''' Reads six values, one request each: command 'y' with the reading index 0 to 5 in the
        ''' first data byte, expecting a 7-character reply. Characters 5 and 6 form a big-endian
        ''' 16-bit value in tenths, and indexes 0 to 2 also subtract 40.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity

            For Reading As Byte = 0 To 5

                Data = Chr(0) & "y" & Chr(Reading) & Chr(0)

                ' A failed read leaves that label unchanged, and the loop moves on to the next
                ' index.
                If Send(Data, 7) Then

                    ' Example: if characters 5 and 6 are 01 F4, the value is 500. That shows as
                    ' 10.0 for a temperature (50.0 minus 40) or 50.0 for a humidity.
                    Dim TempStore As Integer = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))

                    Select Case Reading

                        Case 0
                            TemperatureTimers.CurrentTempLabel.Text = Format((TempStore / 10) - 40, "0.0")
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Format((TempStore / 10) - 40, "0.0")
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Format((TempStore / 10) - 40, "0.0")
                        Case 3
                            TemperatureTimers.CurrentHumidityLabel.Text = Format((TempStore / 10), "0.0")
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = Format((TempStore / 10), "0.0")
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = Format((TempStore / 10), "0.0")

                    End Select

                End If
            Next Reading

        End Sub

        ''' <summary>
        ''' Reads timers 7 to 13 with the same 'y' request, expecting a 10-character reply. Each
        ''' timer fills one row of W, D, H, M and S labels on TemperatureTimers.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers

            Dim TempStore As Integer
            Dim Days As Integer

            For Timer As Byte = 7 To 13

                Data = Chr(0) & "y" & Chr(Timer) & Chr(0)

                If Send(Data, 10) Then

                    ' Characters 5 and 6 give a 16-bit count that is split into weeks and days:
                    ' 100 gives 14 (100 \ 7) and 2 (100 Mod 7). The variable named Days holds
                    ' character 7, which goes to the H label; characters 8 and 9 go to M and S.
                    TempStore = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    Days = Asc(Mid(Response, 7, 1))

                    Select Case Timer

                        Case 7
                            ' The '0#' pattern pads to at least two digits, so 2 shows as 02 and
                            ' larger values show in full.
                            TemperatureTimers.SinceBuiltW.Text = Format(((TempStore) \ 7), "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(((TempStore) Mod 7), "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Days, "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Asc(Mid(Response, 8, 1)), "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Asc(Mid(Response, 9, 1)), "0#")
                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(((TempStore) \ 7), "0#")
                            TemperatureTimers.OnTourD.Text = Format(((TempStore) Mod 7), "0#")
                            TemperatureTimers.OnTourH.Text = Format(Days, "0#")
                            TemperatureTimers.OnTourM.Text = Format(Asc(Mid(Response, 8, 1)), "0#")
                            TemperatureTimers.OnTourS.Text = Format(Asc(Mid(Response, 9, 1)), "0#")
                        Case 9
                            TemperatureTimers.PanningW.Text = Format(((TempStore) \ 7), "0#")
                            TemperatureTimers.PanningD.Text = Format(((TempStore) Mod 7), "0#")
                            TemperatureTimers.PanningH.Text = Format(Days, "0#")
                            TemperatureTimers.PanningM.Text = Format(Asc(Mid(Response, 8, 1)), "0#")
                            TemperatureTimers.PanningS.Text = Format(Asc(Mid(Response, 9, 1)), "0#")
                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(((TempStore) \ 7), "0#")
                            TemperatureTimers.TiltingD.Text = Format(((TempStore) Mod 7), "0#")
                            TemperatureTimers.TiltingH.Text = Format(Days, "0#")
                            TemperatureTimers.TiltingM.Text = Format(Asc(Mid(Response, 8, 1)), "0#")
                            TemperatureTimers.TiltingS.Text = Format(Asc(Mid(Response, 9, 1)), "0#")
                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(((TempStore) \ 7), "0#")
                            TemperatureTimers.StationaryD.Text = Format(((TempStore) Mod 7), "0#")
                            TemperatureTimers.StationaryH.Text = Format(Days, "0#")
                            TemperatureTimers.StationaryM.Text = Format(Asc(Mid(Response, 8, 1)), "0#")
                            TemperatureTimers.StationaryS.Text = Format(Asc(Mid(Response, 9, 1)), "0#")
                        Case 12
                            TemperatureTimers.WipingW.Text = Format(((TempStore) \ 7), "0#")
                            TemperatureTimers.WipingD.Text = Format(((TempStore) Mod 7), "0#")
                            TemperatureTimers.WipingH.Text = Format(Days, "0#")
                            TemperatureTimers.WipingM.Text = Format(Asc(Mid(Response, 8, 1)), "0#")
                            TemperatureTimers.WipingS.Text = Format(Asc(Mid(Response, 9, 1)), "0#")
                        Case 13
                            TemperatureTimers.IRW.Text = Format(((TempStore) \ 7), "0#")
                            TemperatureTimers.IRD.Text = Format(((TempStore) Mod 7), "0#")
                            TemperatureTimers.IRH.Text = Format(Days, "0#")
                            TemperatureTimers.IRM.Text = Format(Asc(Mid(Response, 8, 1)), "0#")
                            TemperatureTimers.IRS.Text = Format(Asc(Mid(Response, 9, 1)), "0#")

                    End Select

                End If
            Next Timer

        End Sub

        ''' <summary>
        ''' Uses index 6 of the same 'y' command, which sits between the readings 0 to 5 and the
        ''' timers 7 to 13.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = Chr(0) & "y" & Chr(6) & Chr(0)
            Send(Data, 4)
        End Sub

        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

        End Sub

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub

        ''' <summary>
        ''' Alarm positions are consecutive presets starting at 50: alarm 1 is preset 50 and alarm 8
        ''' is preset 57.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos

            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)

        End Sub

        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

        End Sub

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

        End Sub

        Public Sub LearnWashPos() Implements Control.LearnWashPos

            LearnPreset(WASHWIPE_PRESET)


        End Sub

        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub

        Public Sub FindEndStops() Implements Control.FindEndStops

            LearnPreset(FIND_END_STOPS)


        End Sub

        ''' <summary>
        ''' Only sends the request. Incoming lines that begin LF CR are gathered into
        ''' Camset.BootMessage by ReceiveData, separately from this call's own reply wait.
        ''' </summary>
        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
            LearnPreset(SHOW_STARTUP_MESS)
        End Sub

        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

        End Sub

        Public Sub RecalibrateNow() Implements Control.RecalibrateNow

            'Not available

        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

            'Not available

        End Sub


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
        ''' Each privacy method sends one number from the 221 to 235 range. Masks on and off use 232
        ''' and 233.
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
        ''' Raw privacy command: command byte 127 with the two caller bytes as data, waiting for a
        ''' 4-character reply that is not checked.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

            Data = Chr(0) & Chr(127) & Chr(Byte1) & Chr(Byte2)

            Send(Data, 4)

        End Sub

        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

            'OSD Not available

        End Sub

        Public Sub ToggleCaptions() Implements Control.ToggleCaptions

            'OSD Not available

        End Sub

        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

            'OSD Not available


        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

            'OSD Not available


        End Sub

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

            TurnOnAux(7)

        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

            TurnOffAux(7)

        End Sub

        ''' <summary>
        ''' The menu and self-test are started by going to presets 85 and 86, not by learning them.
        ''' </summary>
        Public Sub DisplayMenu() Implements Control.DisplayMenu

            GotoPreset(MENU_ON_PRESET)

        End Sub

        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis

            GotoPreset(START_UP_TEST_PRESET)

        End Sub

        ''' <summary>
        ''' Sends an all-zero payload Reps times. It counts a pass for an exact 4-character reply, a
        ''' fail when something arrived but with the wrong length, and a time-out when nothing
        ''' arrived.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms

            Dim Fails As Integer = 0
            Dim Succeeds As Integer = 0
            Dim TimeOuts As Integer = 0
            ' Cleared at the start so that a cancel from an earlier run does not stop this one.
            TestCancelled = False

            For Counter As Integer = 1 To Reps

                ' After a cancel the loop still runs to Reps but sends nothing, so the last totals
                ' stay on screen.
                If Not TestCancelled Then

                    Data = Chr(0) & Chr(0) & Chr(0) & Chr(0)

                    If Send(Data, 4) Then
                        Succeeds += 1
                    Else
                        ' Outside two-wire mode, WaitForResponse cleared Response when the wait
                        ' began, so its length here reflects only bytes received during this
                        ' repetition.
                        If Len(Response) <> 0 Then
                            Fails += 1
                        Else
                            TimeOuts += 1
                        End If
                    End If

                    ' The first line is assigned and the rest are appended, so the box shows only
                    ' the latest totals.
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(Counter, "") & vbCrLf
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(Succeeds, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(Fails, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOuts, ""))

                End If

            Next

        End Sub

        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms

            ' Not implemented

        End Sub

        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms

            'Not implemented

        End Sub

        Public Sub CancelCommsTest() Implements Control.CancelCommsTest

            TestCancelled = True

        End Sub

        Public Sub DetectMics() Implements Control.DetectMics

            'Not implemented.

        End Sub

        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

            'Not implemented

        End Sub

        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

            'Not implemented
        End Sub

        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

            'Not implemented.
        End Sub

        ''' <summary>
        ''' Tours 1 to 4 map to presets 93 to 96; any other number sends nothing.
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

            If TourNumber >= 1 And TourNumber <= 4 Then

                GotoPreset(PRESET_TOUR_1_START_PRESET + (TourNumber - 1))

            End If

        End Sub

        ''' <summary>
        ''' Command 35 with the zero-based pattern number in the last data byte, so pattern 1 sends
        ''' 0.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

            Data = Chr(0) & Chr(35) & Chr(0) & Chr(TourNumber - 1)

            Send(Data, 4)


        End Sub

        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

            ' Not implemented


        End Sub

        ''' <summary>
        ''' Command 31 starts recording pattern TourNumber minus 1. StopRecordPattern sends command
        ''' 33 and ignores its argument.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern

            Data = Chr(0) & Chr(31) & Chr(0) & Chr(TourNumber - 1)

            Send(Data, 4)

        End Sub

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

            Data = Chr(0) & Chr(33) & Chr(0) & Chr(0)

            Send(Data, 4)

        End Sub

        ''' <summary>
        ''' Only PresetNumber is used: the camera is sent to that preset, and the tour number, speed
        ''' and dwell are ignored.
        ''' </summary>
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

            GotoPreset(PresetNumber)

        End Sub

        ''' <summary>
        ''' Sends preset 60 twice and then the new address as a preset number. It returns False only
        ''' when the user cancels the zero-address prompt. Replies are not checked, so True does not
        ''' confirm that the address was taken.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

            ' Pelco D MICs only have one address element
            Dim Reply As MsgBoxResult

            ChangeAddress = False

            ' Zero needs confirmation. Cancel leaves the function with its initial False and sends
            ' nothing.
            If NewAddress = 0 Then

                Reply = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")

                If Reply = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If

            ' Values above 254 are replaced by 1, and the 1 is written back to the form before
            ' anything is sent.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If

            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(ADDRESS_CHANGE_PRESET)

            ' Camset.CurrentAddress is left as it was, so Send keeps framing later commands with
            ' the old address until that field changes.
            LearnPreset(NewAddress)

            ChangeAddress = True

        End Function

        Public Sub ResetMic() Implements Control.ResetMic


        End Sub

        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults


        End Sub

        ''' <summary>
        ''' Packs the protocol and baud rate into one byte: a protocol code from 1 to 10 in the low
        ''' bits plus a baud code in steps of &amp;H20. Protocol code 3 at 9600 gives 3 + &amp;H80 =
        ''' &amp;H83. An unknown string adds nothing, leaving the Byte's initial 0 for that part.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

            Dim Properties As Byte

            Select Case Protocol

                Case "FV"
                    Properties = &H1
                Case "Bosch"
                    Properties = &H2
                Case "Pelco D"
                    Properties = &H3
                Case "Pelco P"
                    Properties = &H4
                Case "VCL"
                    Properties = &H5
                Case "AD"
                    Properties = &H6
                Case "Kalatel"
                    Properties = &H7
                Case "Panasonic"
                    Properties = &H8
                Case "Vicon"
                    Properties = &H9
                Case "Photoscan"
                    Properties = &HA

            End Select

            Select Case BaudRate

                Case "1200"
                    Properties += &H20
                Case "2400"
                    Properties += &H40
                Case "4800"
                    Properties += &H60
                Case "9600"
                    Properties += &H80
                Case "19200"
                    Properties += &HA0
                Case "38400"
                    Properties += &HC0

                Case Else
                    Properties += &H0

            End Select


            ' Sent as command 129 at the current link speed, before anything on the tool's side
            ' changes.
            Data = Chr(0) & Chr(129) & Chr(Properties) & Chr(0)

            Send(Data, 4)

            ' After a 250 ms pause, the tool's own baud and protocol lists are switched to the
            ' values just sent.
            Camset.Delay(250)

            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol

        End Sub

        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

            'Not implemented

        End Sub

        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM


            'Not implemented

        End Sub

        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

            ' Every thermal setting is two frames. The first frame's byte is shared by the whole
            ' family (&H79 for both shutter methods), and the second frame's first data byte picks
            ' the value.
            ThermalCommand(&H79, 0)
            ThermalCommand(0, 0)

        End Sub

        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter

            ThermalCommand(&H79, 0)
            ThermalCommand(&H1, 0)

        End Sub

        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain

            ThermalCommand(&HA, 0)
            ThermalCommand(&H0, 0)

        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain

            ThermalCommand(&HA, 0)
            ThermalCommand(&H1, 0)

        End Sub

        Public Sub ThermalHighGain() Implements Control.ThermalHighGain

            ThermalCommand(&HA, 0)
            ThermalCommand(&H2, 0)

        End Sub

        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn

            ThermalCommand(&H11, 0)
            ThermalCommand(&H3, 0)

        End Sub

        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff

            ThermalCommand(&H11, 0)
            ThermalCommand(0, 0)

        End Sub

        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto

            ThermalCommand(&HB, 0)
            ThermalCommand(1, 0)

        End Sub

        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual

            ThermalCommand(&HB, 0)
            ThermalCommand(0, 0)

        End Sub

        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram

            ThermalCommand(&H13, 0)
            ThermalCommand(0, 0)

        End Sub

        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear

            ThermalCommand(&H13, 0)
            ThermalCommand(&H5, 0)

        End Sub

        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright

            ThermalCommand(&H13, 0)
            ThermalCommand(&H1, 0)

        End Sub

        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright

            ThermalCommand(&H13, 0)
            ThermalCommand(&H2, 0)

        End Sub

        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual

            ThermalCommand(&H13, 0)
            ThermalCommand(&H3, 0)

        End Sub

        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic

            ThermalCommand(&H13, 0)
            ThermalCommand(&H6, 0)

        End Sub


        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot

            ThermalCommand(&H10, 0)
            ThermalCommand(&H0, 0)

        End Sub

        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot

            ThermalCommand(&H10, 0)
            ThermalCommand(&H1, 0)

        End Sub

        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion

            ThermalCommand(&H10, 0)
            ThermalCommand(&H2, 0)

        End Sub

        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1

            ThermalCommand(&H10, 0)
            ThermalCommand(&H5, 0)

        End Sub

        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2

            ThermalCommand(&H10, 0)
            ThermalCommand(&H6, 0)

        End Sub

        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1

            ThermalCommand(&H10, 0)
            ThermalCommand(&H8, 0)

        End Sub

        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2

            ThermalCommand(&H10, 0)
            ThermalCommand(&H9, 0)

        End Sub

        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire

            ThermalCommand(&H10, 0)
            ThermalCommand(&HA, 0)

        End Sub

        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia

            ThermalCommand(&H10, 0)
            ThermalCommand(&H7, 0)

        End Sub

        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow

            ThermalCommand(&H10, 0)
            ThermalCommand(&H4, 0)

        End Sub

        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow

            ThermalCommand(&H10, 0)
            ThermalCommand(&H3, 0)

        End Sub

        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

            ThermalCommand(&H14, 0)
            ' CByte throws an OverflowException outside 0 to 255, so Contrast must stay within
            ' that range.
            ThermalCommand(CByte(Contrast), 0)

        End Sub

        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

            ' Splits the value into high and low bytes across the two frames. 1000 sends 3 (1000 \
            ' 256) in the first frame and 232 (1000 Mod 256) in the second. Values outside 0 to
            ' 65535 overflow CByte.
            ThermalCommand(&H15, CByte(Brightness \ 256))
            ThermalCommand(CByte(Brightness Mod 256), 0)

        End Sub


        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

            ThermalCommand(&HC, 0)
            ThermalCommand(&H0, 0)

        End Sub

        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod

            ' Same high-byte and low-byte split as ThermalSetBrightness: 300 sends 1 in the first
            ' frame and 44 in the second.
            ThermalCommand(&HD, CByte(FFCPeriod \ 256))
            ThermalCommand(CByte(FFCPeriod Mod 256), 0)

        End Sub


        ''' <summary>
        ''' Parses text made of two-digit hex bytes, separated by any other character, into the
        ''' payload, then passes it to Send, which adds the sync byte, address and checksum. '00 07
        ''' 00 05' becomes the go-to-preset 5 payload.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand

            Dim CmdPack As String = ""

            Data = ""

            For Counter As Integer = 1 To Len(Command)
                ' Only digits and upper-case A to F count as hex, so a lower-case letter acts as a
                ' separator: '0a' leaves a one-character group and is rejected.
                If IsNumeric(Mid(Command, Counter, 1)) Or Mid(Command, Counter, 1) Like "[A-F]" Then
                    CmdPack = CmdPack & Mid(Command, Counter, 1)

                Else
                    ' Every group must be exactly two characters. An empty group from a double
                    ' space, or a four-digit run such as 0707, shows a message and sends nothing.
                    If Len(CmdPack) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    End If

                    Data = Data & Chr(Val("&H" & CmdPack))
                    CmdPack = ""

                End If
            Next

            ' The last group has no separator after it, so it is checked here. A trailing
            ' separator leaves an empty group, which is rejected in the same way.
            If Len(CmdPack) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            End If
            Data = Data & Chr(Val("&H" & CmdPack))
            CmdPack = ""

            ' Any number of bytes may be sent, but the reply wait still expects 4 characters, and
            ' its result is ignored.
            Send(Data, 4)
        End Sub


        ''' <summary>
        ''' Configures the forms for this protocol. It enables the controls whose features are
        ''' implemented above, disables the rest, rebuilds the tool's baud list and reopens the port
        ''' at the selected rate.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm

            ' EnableListChanges stays False for the whole method and is set back to True only on
            ' the last line, covering the baud list rebuild in between.
            Camset.EnableListChanges = False

            Camset.ConfigureMicCommsButton.Enabled = True

            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            SettingsControl.ClearNonDwellButton.Enabled = False
            SettingsControl.NDZBottomRightButton.Enabled = False
            SettingsControl.NDZTopLeftButton.Enabled = False


            PresetsTours.StartTourButton.Enabled = True
            PresetsTours.PresetTourNumberText.Enabled = True
            PresetsTours.TourMethod2DwellText.Enabled = False
            PresetsTours.TourMethod2SpeedText.Enabled = False
            PresetsTours.TourMethod2PresetText.Enabled = False
            PresetsTours.StopRecordingTourButton.Enabled = True
            PresetsTours.AddTourPointButton.Enabled = False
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

            ' The wiring options are locked, but TwoWire keeps its current checked state, which
            ' still decides which branch WaitForResponse takes.
            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False

            AuxQuickStart.MenuButton.Enabled = True
            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True
            AuxQuickStart.OnScreenDataCheck.Enabled = True
            AuxQuickStart.AutoPanCheck.Enabled = True
            AuxQuickStart.DZCheck.Enabled = True
            AuxQuickStart.IRCheck.Enabled = True
            AuxQuickStart.WasherCheck.Enabled = True
            AuxQuickStart.WiperCheck.Enabled = True
            AuxQuickStart.PTZScaleCheck.Enabled = False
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
            Camset.ShowBootMessageToolStripMenuItem.Enabled = True
            Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = True

            Camset.ResetMICToolStripMenuItem.Enabled = False

            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True

            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False

            'Only allow Universal Camset to communicate at reasonable speeds
            Camset.CamsetBaudRateList.Enabled = True

            'Save the current Camset baud rate
            Dim BaudHolder As String = Camset.CamsetBaudRateList.SelectedItem

            ' The list is cleared and refilled with six rates, then the saved selection is put
            ' back, so the rebuild does not lose the user's rate.
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("1200")
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.Items.Add("19200")
            Camset.CamsetBaudRateList.Items.Add("38400")

            'Reset to original baud rate
            Camset.CamsetBaudRateList.SelectedItem = BaudHolder

            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = True

            MicSettings.MicProtocolList.Enabled = True

            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False


            ' The port is reopened only when a rate is selected, with no parity, 8 data bits and 1
            ' stop bit.
            If Camset.CamsetBaudRateList.SelectedItem <> Nothing Then
                Camset.SetupCommPort(Integer.Parse(Camset.CamsetBaudRateList.SelectedItem), IO.Ports.Parity.None, 8, 1)
            End If


            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = False

            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Text = "On"
            SettingsControl.PanReverseOffRadio.Visible = True

            SettingsControl.TiltReverseOffRadio.Enabled = True
            SettingsControl.TiltReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOnRadio.Enabled = True
            SettingsControl.TiltReverseOnRadio.Text = "On"

            SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
            SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True

            SettingsControl.ImageFlipOffRadio.Enabled = True
            SettingsControl.ImageFlipOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Visible = True
            SettingsControl.ImageFlipOnRadio.Text = "On"

            SettingsControl.WashwipeOffRadio.Enabled = True
            SettingsControl.WashwipeOnRadio.Enabled = True

            SettingsAlarm.AutoAlarmOffRadio.Enabled = True
            SettingsAlarm.AutoAlarmOnRadio.Enabled = True

            SettingsCamera.DigitalZoomOffRadio.Enabled = True
            SettingsCamera.DigitalZoomOnRadio.Enabled = True

            SettingsAlarm.MultiAlarmOffRadio.Enabled = True
            SettingsAlarm.MultiAlarmOnRadio.Enabled = True

            SettingsControl.AutoFlipOffRadio.Enabled = True
            SettingsControl.AutoFlipOnRadio.Enabled = True

            SettingsControl.EFlipOffRadio.Enabled = True
            SettingsControl.EFlipOnRadio.Enabled = True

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
            SettingsAlarm.MultiAlarmPos2.Enabled = True
            SettingsAlarm.MultiAlarmPos1.Enabled = True
            SettingsAlarm.MultiAlarmPos3.Enabled = True
            SettingsAlarm.MultiAlarmPos4.Enabled = True
            SettingsAlarm.MultiAlarmPos5.Enabled = True
            SettingsAlarm.MultiAlarmPos6.Enabled = True
            ' Only multi-alarm positions 1 to 8 are enabled, matching presets 50 to 57 in
            ' LearnMultiAlarmPos.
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
            SettingsControl.AutoHomeOffRadio.Enabled = True
            SettingsControl.HomeToTourRadio.Enabled = True
            SettingsControl.HomeToPatternRadio.Enabled = True
            SettingsControl.HomeToPresetRadio.Enabled = True
            SettingsControl.SetHomeTimeButton.Enabled = False
            SettingsControl.HomeSecondsText.Enabled = False
            SettingsControl.HomeMinutesText.Enabled = False
            DefaultLoader.GetMicSettings.Enabled = False
            DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
            DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
            DefaultLoader.SaveDefaultsButton.Enabled = True
            DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True
            SettingsControl.LearnHomePositionButton.Enabled = False
            SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
            SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True
            MotorTestMain.MotorTestClearButton.Enabled = False
            MotorTestPTZ.MotorTestGoPreset2Button.Enabled = False
            MotorTestPTZ.MotorTestGoPreset1Button.Enabled = False
            MotorTestPTZ.LatchPTZCheckbox.Enabled = False
            MotorTestMain.PSULevelLabel.Enabled = False
            MotorTestSettings.MotorTest6EControlCardRadio.Enabled = False
            MotorTestSettings.MotorTest6ControlCardRadio.Enabled = False
            MotorTestPTZ.MotorTestPreset2Button.Enabled = False
            MotorTestPTZ.MotorTestPreset1Button.Enabled = False
            MotorTestPTZ.MotorTestUpButton.Enabled = False
            MotorTestPTZ.MotorTestSpeedTrackBar.Enabled = False
            MotorTestPTZ.MotorTestStopButton.Enabled = False
            MotorTestPTZ.MotorTestDownButton.Enabled = False
            MotorTestPTZ.MotorTestRightButton.Enabled = False
            MotorTestPTZ.MotorTestLeftButton.Enabled = False
            MotorTestMain.MotorTestStopTestButton.Enabled = False
            MotorTestMain.MotorTestStartButton.Enabled = False
            MotorTestMain.MotorTestSaveData.Enabled = False
            MotorTestMain.MotorTestResetMeasurementsButton.Enabled = False
            MotorTestSettings.MotorTestTracesCheckAverageTiltPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckAveragePanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMaxPanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMaxTiltPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMinPanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckMinTiltPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckPanPosition.Enabled = False
            MotorTestSettings.MotorTestTracesCheckPanPWM.Enabled = False
            MotorTestSettings.MotorTestTracesCheckPSULevel.Enabled = False
            MotorTestSettings.MotorTestTracesCheckTiltPosition.Enabled = False
            MotorTestSettings.MotorTestTracesCheckTiltPWM.Enabled = False
            ' The auto mode radio is checked before both mode radios are disabled, so the rotation
            ' analyser is left in auto mode.
            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = False
            RotationAnalyser.TestModeManualRadio.Enabled = False
            RotationAnalyser.RotationAnalyserStart.Enabled = False
            RotationAnalyser.RotationAnalyserStop.Enabled = False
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
            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = False
            Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = False
            SettingsPrivacy.PrivacySaveButton.Enabled = True
            PrivacyDirectCommands.PrivacySendCommandButton.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = False
            SettingsPrivacy.PrivacyInvertedIRRadioButton.Enabled = False
            SettingsPrivacy.PrivacyInvertedRadioButton.Enabled = False
            SettingsPrivacy.PrivacyCantedRadioButton.Enabled = True
            SettingsPrivacy.PrivacyUprightRadioButton.Enabled = True
            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            SettingsPrivacy.PrivacyMasksOnButton.Enabled = True
            SettingsPrivacy.PrivacySetMaskTypeButton.Enabled = True
            SettingsPrivacy.PrivacyHideMaskStyleButton.Enabled = True
            SettingsPrivacy.PrivacySetCrossHairButton.Enabled = True
            SettingsPrivacy.PrivacyMasksOffButton.Enabled = True
            SettingsPrivacy.PrivacyShowMaskStyleButton.Enabled = True
            SettingsPrivacy.PrivacyMaskWholeButton.Enabled = True
            SettingsPrivacy.PrivacyClearPixelButton.Enabled = True
            SettingsPrivacy.PrivacyClearWholeButton.Enabled = True
            SettingsPrivacy.PrivacySetPixelButton.Enabled = True
            SettingsPrivacy.PrivacyCrosshairOnButton.Enabled = True
            SettingsPrivacy.PrivacyCrosshairOffButton.Enabled = True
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
            CommsTesting.CancelCommsTestButton.Enabled = False
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = False
            CommsTesting.CommsTestButton.Enabled = False
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = False
            CommsTesting.CommsTestRepsText.Enabled = False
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
            TemperatureTimers.ClearStatsButton.Enabled = False
            SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            SettingsSerialNumber.SerialNoText.Enabled = False
            EEPROMCopier.UploadEEPROMButton.Enabled = False
            EEPROMCopier.DownloadEEPROMButton.Enabled = False
            TemperatureTimers.IRS.Enabled = False
            TemperatureTimers.IRM.Enabled = False
            TemperatureTimers.IRH.Enabled = False
            TemperatureTimers.IRD.Enabled = False
            TemperatureTimers.IRW.Enabled = False
            TemperatureTimers.WipingS.Enabled = False
            TemperatureTimers.StationaryS.Enabled = False
            TemperatureTimers.WipingM.Enabled = False
            TemperatureTimers.WipingH.Enabled = False
            TemperatureTimers.StationaryM.Enabled = False
            TemperatureTimers.StationaryH.Enabled = False
            TemperatureTimers.WipingD.Enabled = False
            TemperatureTimers.WipingW.Enabled = False
            TemperatureTimers.StationaryD.Enabled = False
            TemperatureTimers.StationaryW.Enabled = False
            TemperatureTimers.TiltingS.Enabled = False
            TemperatureTimers.PanningS.Enabled = False
            TemperatureTimers.TiltingM.Enabled = False
            TemperatureTimers.TiltingH.Enabled = False
            TemperatureTimers.PanningM.Enabled = False
            TemperatureTimers.PanningH.Enabled = False
            TemperatureTimers.TiltingD.Enabled = False
            TemperatureTimers.TiltingW.Enabled = False
            TemperatureTimers.PanningD.Enabled = False
            TemperatureTimers.PanningW.Enabled = False
            TemperatureTimers.OnTourS.Enabled = False
            TemperatureTimers.SinceBuiltS.Enabled = False
            TemperatureTimers.OnTourM.Enabled = False
            TemperatureTimers.OnTourH.Enabled = False
            TemperatureTimers.SinceBuiltM.Enabled = False
            TemperatureTimers.SinceBuiltH.Enabled = False
            TemperatureTimers.OnTourD.Enabled = False
            TemperatureTimers.OnTourW.Enabled = False
            TemperatureTimers.SinceBuiltD.Enabled = False
            TemperatureTimers.SinceBuiltW.Enabled = False
            TemperatureTimers.GetTimersButton.Enabled = False
            TemperatureTimers.MaxHumidityLabel.Enabled = False
            TemperatureTimers.MinHumidityLabel.Enabled = False
            TemperatureTimers.CurrentHumidityLabel.Enabled = False
            TemperatureTimers.MaxTempLabel.Enabled = False
            TemperatureTimers.MinTempLabel.Enabled = False
            TemperatureTimers.CurrentTempLabel.Enabled = False
            TemperatureTimers.GetTemperatureButton.Enabled = False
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
            SettingsThermal.ThermalBrightnessButton.Enabled = False
            SettingsThermal.ThermalBrightnessText.Enabled = False
            SettingsThermal.ThermalContrastButton.Enabled = False
            SettingsThermal.ThermalContrastText.Enabled = False
            SettingsThermal.ThermalAGCLogarithmicRadio.Enabled = False
            SettingsThermal.ThermalAGCLinearRadio.Enabled = False
            SettingsThermal.ThermalAGCManualRadio.Enabled = False
            SettingsThermal.ThermalAGCAutoBrightRadio.Enabled = False
            SettingsThermal.ThermalAGCOnceBrightRadio.Enabled = False
            SettingsThermal.ThermalAGCHistogramRadio.Enabled = False
            SettingsThermal.ThermalColourIceFireRadio.Enabled = False
            SettingsThermal.ThermalColourColour2Radio.Enabled = False
            SettingsThermal.ThermalColourColour1Radio.Enabled = False
            SettingsThermal.ThermalColourSepiaRadio.Enabled = False
            SettingsThermal.ThermalColourIronBow2Radio.Enabled = False
            SettingsThermal.ThermalColourIronBow1Radio.Enabled = False
            SettingsThermal.ThermalColourGlowBowRadio.Enabled = False
            SettingsThermal.ThermalColourRainbowRadio.Enabled = False
            SettingsThermal.ThermalColourFusionRadio.Enabled = False
            SettingsThermal.ThermalColourBlackHotRadio.Enabled = False
            SettingsThermal.ThermalColourWhiteHotRadio.Enabled = False
            SettingsThermal.ThermalCloseShutterRadio.Enabled = False
            SettingsThermal.ThermalOpenShutterRadio.Enabled = False
            SettingsThermal.ThermalGainModeHighRadio.Enabled = False
            SettingsThermal.ThermalGainModeLowRadio.Enabled = False
            SettingsThermal.ThermalGainModeAutoRadio.Enabled = False
            SettingsThermal.ThermalImageFlipOffRadio.Enabled = False
            SettingsThermal.ThermalImageFlipOnRadio.Enabled = False
            SettingsThermal.ThermalPerformManualFFCButton.Enabled = False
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

            Camset.EnableListChanges = True

        End Sub

        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub

        ''' <summary>
        ''' The auto-home choices are set-preset numbers 204 (preset), 205 (tour) and 206 (off).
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
        ''' Seconds is not used: preset 43 is sent whatever time is requested.
        ''' </summary>
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime

            LearnPreset(AUTOHOME_5M_PRESET)

        End Sub

        ''' <summary>
        ''' Sends four set-preset frames: 31 twice, then the aux number plus one and the function
        ''' plus one. Remapping aux 2 to function 5 sends presets 31, 31, 3 and 6.
        ''' </summary>
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux

            'To trigger aux 0, the P2N value is 1.

            LearnPreset(REMAP_AN_AUX)
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(AuxNumber + 1)
            LearnPreset(AuxFunction + 1)

        End Sub

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

            'Not Implemented

        End Sub

        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

            'Not Implemented


        End Function

        ''' <summary>
        ''' Camera-command presets start at 240, so PresetNumber 1 goes to preset 240 and 3 goes to
        ''' 242.
        ''' </summary>
        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset

            GotoPreset(CAMERA_COMMAND_PRESET1 + (PresetNumber - 1))

        End Sub

        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff

            'Not implemented


        End Sub

        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter

            'Not implemented


        End Sub

        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp

            'Not implemented

        End Sub

        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown

            'Not implemented


        End Sub

        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp

            'Not implemented


        End Sub

        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown

            'Not implemented

        End Sub

        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount

            'Not implemented

        End Function

        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData

            'Not implemented


        End Function

        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData

            'Not implemented

        End Sub

        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand

            'Not implemented

        End Sub

        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand

            'Not implemented

        End Sub

        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks

            'Not implemented

        End Sub

        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' The mounting configuration is chosen with presets 182 to 185, one per method.
        ''' </summary>
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            LearnPreset(PRIVACY_UPRIGHT_PRESET)
        End Sub

        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            LearnPreset(PRIVACY_CANTED_PRESET)
        End Sub

        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            LearnPreset(PRIVACY_INVERTED_PRESET)

        End Sub

        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            LearnPreset(PRIVACY_INVERTED_IR_PRESET)

        End Sub

        Public Sub EFlipOn() Implements Control.EFlipOn
            LearnPreset(E_FLIP_ON_PRESET)

        End Sub

        Public Sub EFlipOff() Implements Control.EFlipOff
            LearnPreset(E_FLIP_OFF_PRESET)

        End Sub

        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

            'Not implemented

        End Sub

        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

            'Not implemented

        End Sub

        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

            'Not implemented

        End Sub


    End Class

End Module
