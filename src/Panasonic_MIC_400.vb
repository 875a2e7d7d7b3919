' Drives a pan/tilt/zoom unit over a serial link for the Control interface: command methods build
' an ASCII body in the shared Data field, and Send frames it with the unit address and a length
' code for Communications.Transmit. Many feature switches are LearnPreset calls on reserved preset
' numbers. ReceiveData collects incoming bytes raw during a WaitForResponse, or else splits them
' at line feeds into boot text and counted replies. Readers send a request, wait for a byte count,
' then take fixed positions from the shared Response field before the next wait clears it.
' SetupForm sets which form controls are usable.
Imports System.Threading
''' <summary>
''' Wrapping the class in a module lets other code in the project name Panasonic_MIC_400 without a
''' qualifier.
''' </summary>
Module Panasonic_MIC_400_Module
''' <summary>
''' Most command methods follow one pattern: write a body into Data, pass it to Send, and, where a
''' reply matters, call WaitForResponse with a timeout and a minimum byte count. Methods with empty
''' bodies, or that return Nothing, only satisfy the Control interface, and SetupForm disables the
''' form controls for several of them.
''' </summary>
Public Class Panasonic_MIC_400
    Implements Control
#Region "Global Variables"
    ''' <summary>
    ''' Scratch field for the command body each method builds before calling Send. Send's own
    ''' parameter is also named Data, so inside Send this field is hidden, and the framed string
    ''' never overwrites it.
    ''' </summary>
    Dim Data As String
    Dim HexSpeed As String
    Dim FocusFarBit As Boolean
    Dim ZoomOn As Boolean
    Dim ZoomOutBit As Boolean
    Dim TiltOn As Boolean
    Dim TiltDown As Boolean
    ''' <summary>
    ''' Direction state read by ManualControl. PanOn and TiltOn choose whether each axis moves, and
    ''' PanRight and TiltDown choose its direction. Values persist between calls, so a pan command
    ''' and a later tilt command combine.
    ''' </summary>
    Dim PanOn As Boolean
    Dim PanRight As Boolean
    Dim CloseIris As Boolean
    Dim StopIris As Boolean
    Dim FocusOn As Boolean
    ''' <summary>
    ''' Receive buffer holding one character per received byte. WaitForResponse clears it, and
    ''' ReceiveData appends raw bytes while DataResponse is set; otherwise it holds the framed
    ''' message in progress. Callers read fields from it by 1-based Mid positions right after a
    ''' successful wait, before the next wait or line feed clears it.
    ''' </summary>
    Dim Response As String
    ''' <summary>
    ''' Last byte seen by the framer in ReceiveData. It is updated at the end of each framed byte
    ''' but not on the early exits that start a new message, so while the first byte of a new
    ''' message is handled it still holds 10.
    ''' </summary>
    Dim PreviousByte As Byte
    ''' <summary>
    ''' Holds one of the MessageType constants below. Nothing means the framer is waiting for the
    ''' byte after a line feed to choose between boot text and a counted reply.
    ''' </summary>
    Dim MessageType As Byte
    ''' <summary>
    ''' Bytes taken into the current framed message. For replies this count includes the leading
    ''' line feed.
    ''' </summary>
    Dim ReceiveCount As Integer
    ''' <summary>
    ''' Expected reply length, read once ReceiveCount reaches 5. It keeps its last value until the
    ''' next reply reaches its fifth byte.
    ''' </summary>
    Dim ResponseLength As Integer
    Dim ResponseSaved As Boolean
    ''' <summary>
    ''' Step selector for PotTest, written by SetPotTestControl. Steps 1 to 9 run once and set it
    ''' back to 0, so the next PotTest call polls readings again.
    ''' </summary>
    Dim PotTestControl As Integer
    Dim CommsDirection As Byte = 2
    Dim StartCommsSelection As Integer
    Dim TestCancelled As Boolean
    Dim XPos As Integer
    ''' <summary>
    ''' Returned by MaxPreset. ProgramPresetTour has a parameter of the same name, which hides this
    ''' constant inside that method.
    ''' </summary>
    Const MaxPresetNo As Integer = 42
    Const MessageTypeNothing As Integer = 0
    Const MessageTypeBoot As Integer = 1
    Const MessageTypeReply As Integer = 2
    ''' <summary>
    ''' True only while WaitForResponse is looping. It switches ReceiveData from framing to raw
    ''' collection, and it makes a nested WaitForResponse return False at once.
    ''' </summary>
    Dim DataResponse As Boolean
    ''' <summary>
    ''' Upper clamp applied by ScaleSpeed.
    ''' </summary>
    Const MaxSpeed As Integer = 255

    ''' <summary>
    ''' These numbers are passed to LearnPreset or GotoPreset. In LearnPreset, numbers of 64 or
    ''' below are sent in the first command form as the number plus 99, and higher ones are sent in
    ''' the second form unchanged.
    ''' </summary>
    Const HOME_POSITION As Integer = 1
    Const WASHWIPE_PRESET As Integer = 48
    Const AUTO_ALARM_GOTO_PRESET As Integer = 49
    Const MULTI_ALARM_PRESET As Integer = 31
    ''' <summary>
    ''' 98 and 99 are above 64, so FindEndStops and ShowBootMessage send them through LearnPreset's
    ''' second form with the number itself.
    ''' </summary>
    Const FIND_END_STOPS As Integer = 98    'preset 98: find soft stops
    Const SHOW_STARTUP_MESS As Integer = 99 'preset 99: Show MIC start up code
    Const IR_ILLUMINATION_ON_PRESET As Integer = 178    'preset 178: Turn on IR Illumination
    Const IR_ILLUMINATION_OFF_PRESET As Integer = 179    'preset 179: Turn off IR Illumination

    Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 188    'preset 188: Turn on picture flip mirror
    Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 189    'preset 189: Turn off picture flip mirror
    Const TILT_REVERSE_ON_PRESET As Integer = 190    'preset 190: tilt reverse on
    Const TILT_REVERSE_OFF_PRESET As Integer = 191    'preset 191: tilt reverse off
    Const PHOTOCELL_IR_ON_PRESET As Integer = 194
    Const PHOTOCELL_IR_OFF_PRESET As Integer = 195
    Const PAN_REVERSE_ON_PRESET As Integer = 192
    Const PAN_REVERSE_OFF_PRESET As Integer = 193    'learn preset 193 pan reverse is off

    Const AUTO_IR_ON_PRESET As Integer = 57  'preset 57: Turn on Auto IR
    Const AUTO_IR_OFF_PRESET As Integer = 56  'preset 56: Turn off Auto IR
    Const INTERMITANT_WIPE_ON_PRESET As Integer = 44    'preset 44 intermittant wipe (wiper ON)
    Const INTERMITANT_WIPE_OFF_PRESET As Integer = 43    'preset 43 continous wipe (wiper off)
    Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 127    'preset 127 defines soft stop top left
    Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 128    'preset 128 defines soft stop bottom right
    Const NONDWELL_TOP_LEFT_PRESET As Integer = 129    'preset 129 defines nondwell zone top left
    Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 130    'preset 130 defines nondwell zone bottom right
    Const AUTOHOME_PRESET1_PRESET As Integer = 50
    Const AUTOHOME_SEQUENCE_PRESET As Integer = 68  'Preset 68: AutoHome Camera Tour1
    Const AUTOHOME_OFF_PRESET As Integer = 51
    Const MULTI_ALARM_ON_PRESET As Integer = 53    'preset 53 turns on multi alarm
    Const MULTI_ALARM_OFF_PRESET As Integer = 52    'preset 52 turns off multi alarm
    Const DIGITAL_ZOOM_DISABLE As Integer = 66    'preset 66 disables digital zoom
    Const DIGITAL_ZOOM_ENABLE As Integer = 65   'preset 65 enables digital zoom
    ''' <summary>
    ''' Tours 1 to 6 take one preset each, 87 to 92. The tour methods reach them as 86 plus the tour
    ''' number.
    ''' </summary>
    Const SET_TOUR1_PRESET As Integer = 87 'Preset 87: Camera Tour 1
    Const SET_TOUR6_PRESET As Integer = 92   'Preset 92: Camera Tour 6
    Const AUTOFLIP_ON_PRESET As Integer = 73    'enable autoflip (auto pan 360 degrees )
    Const AUTOFLIP_OFF_PRESET As Integer = 72   'disable autoflip
    Const WASHWIPE_ON_PRESET As Integer = 62
    Const WASHWIPE_OFF_PRESET As Integer = 61
    ''' <summary>
    ''' Every privacy number lies between 131 and 145, above 64, so LearnPreset sends each one in
    ''' its second form unchanged.
    ''' </summary>
    Const PRIVACY_PRESET_START As Integer = 131 'privacy commands start from preset 131
    Const PRIVACY_PRESET_END As Integer = 145    'privacy commands end at preset 145
    Const PRIVACY_SET_WHOLE As Integer = 145   'turns off video to screen
    Const PRIVACY_CLEAR_WHOLE As Integer = 144 'turns on video to screen
    Const PRIVACY_UNCOVER_ALL As Integer = 143 'switches all the mask OFF
    Const PRIVACY_REPLACE_ALL As Integer = 142 'switches all the masks ON
    Const PRIVACY_SHOW_STYLE As Integer = 141 'switches privacy cursor ON
    Const PRIVACY_HIDE_STYLE As Integer = 140 'switches privacy cursor OFF
    Const PRIVACY_SET_STYLE As Integer = 139 'changes the current masks to the next type in the list
    Const PRIVACY_SET_CENTRAL As Integer = 138 'turns ON the privacy masking of current pixel
    Const PRIVACY_CLEAR_CENTRAL As Integer = 137 'turns OFF the privacy masking of current pixel
    Const PRIVACY_SHOW_CURSOR As Integer = 136 'turns PTZ cursor ON
    Const PRIVACY_HIDE_CURSOR As Integer = 135 'turns PTZ cursor OFF
    Const PRIVACY_SAVE_PARAMETER As Integer = 134 'SAVES parameters
    Const PRIVACY_LOAD_PARAMETER As Integer = 133 'LOADS parameters
    Const PRIVACY_INIT_PARAMETER As Integer = 132 'LOADS factory deaults parameters
    Const PRIVACY_SET_CURSOR As Integer = 131 'set the cursor to the center of the screen
    Const AUTO_ALARM_ON_PRESET As Integer = 55 'Preset 55 turns on auto alarm
    Const AUTO_ALARM_OFF_PRESET As Integer = 54    'Preset 54 turns off auto alarm
    Const AUTO_LOWLIGHT_ON_PRESET As Integer = 47  'Preset 47 enables auto lowlight
    Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 46    'Preset 46 disables auto lowlight
    ''' <summary>
    ''' Camera command presets start at 76 and are recalled through GotoPreset by CallSonySetPreset,
    ''' not learned.
    ''' </summary>
    Const CAMERA_COMMAND_PRESET1 As Integer = 76  'Preset 76 Camera preset 1 camera preset
    Const CAMERA_COMMAND_PRESET10 As Integer = 86 'Preset 86 Camera preset 10 camera preset
    Const CAMERA_RECALIBRATE_PRESET As Integer = 67 'Preset 67 Recalibrate Camera
    Const RESET_PRESETS_PRESET As Integer = 69 'Preset 69 Reset all Presets 
    Const OSD_ON As Integer = 60
    Const PTZ_SCALE_ON As Integer = 59
    Const PTZ_SCALE_OFF As Integer = 58

    ''' <summary>
    ''' The two runs of powers of two each fill the eight bits of one mask. The same value, such as
    ''' 1, therefore names a different flag depending on which run it is taken from.
    ''' </summary>
    Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1   'indicates if auto iris is on
    Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2  'indicates if auto focus is on
    Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4   'indicates if PTZ Scale is on
    Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8   'indicates if Pan Reverse is on
    Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = 16   'indicates if Tilt Reverse is on
    Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = 32   'indicates if Image Flip is on
    Const GET_MIC_SETTINGS_WASHWIPE As Integer = 64   'indicates if Washer is on
    Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = 128   'indicates if Auto Alarm is on

    Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1   'indicates if Multi Alarm is on
    Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2   'indicates if photocell is on
    Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4   'indicates if camera power is on
    Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8   'indicates if digital zoom is on
    Const GET_MIC_SETTINGS_AUTOFLIP As Integer = 16    'indicates if Autoflip is on
    Const GET_MIC_SETTINGS_AUTO_IR As Integer = 32
    Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = 64
    Const GET_MIC_SETTINGS_AUTOHOME As Integer = 128
    Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1


    ''' <summary>
    ''' These are the speeds given to Up, Down, Left and Right. ManualControl passes them through
    ''' ScaleSpeed as percentages, so 100 is sent as 255.
    ''' </summary>
    Dim PanSpeed As Integer
    Dim TiltSpeed As Integer
#End Region
#Region "Commands"
    ''' <summary>
    ''' Preset 1 is below 64, so this goes out in LearnPreset's first form, carrying the
    ''' Utils.CharToHex text of 100.
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition
        LearnPreset(HOME_POSITION) 'home position is programmed into preset 1
    End Sub
    ''' <summary>
    ''' Callers always get Nothing. If MICPosition is a structure, that is its default value, not a
    ''' reading.
    ''' </summary>
    Public Function GetPosition() As MICPosition Implements Control.GetPosition
        'Do not support returning the current mic position
        Dim ReturnValue As MICPosition = Nothing
        Return ReturnValue
    End Function

    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
        'Do not support moving to a position
    End Sub
    ''' <summary>
    ''' Runs one step per call, chosen by PotTestControl. Step 0 sends a status request. If a
    ''' 62-byte reply arrives in time, it decodes positions, PWM values, speeds and a supply
    ''' reading, adds the PWM values to running statistics on Camset, and pushes everything to the
    ''' motor-test labels, its XML log and its graph. Steps 1 to 9 move or stop the unit, or learn
    ''' or recall presets 1 and 2, then drop back to step 0.
    ''' </summary>
    Public Sub PotTest() Implements Control.PotTest
        Select Case PotTestControl
            Case 0
                Data = "0021F02:0022000" 'ask for ID + Mic Settings
                Send(Data)

                ' Every field read below ends by character 62, the last one spanning 59 to 62, so
                ' the 62-byte minimum lets each Mid call return four characters. Val of "&H" plus
                ' the field gives the number, and a field with no hex digits reads as 0.
                If WaitForResponse(500, 62) Then   'wait for response, must be 62 bytes
                    ' This local hides the XPos field for the rest of the block, so the field
                    ' keeps its own value.
                    Dim XPos As Integer 'store pan position
                    Dim YPos As Integer 'store tilt position
                    ' Offsets count the reply's first byte as 1. Pan speed, PWM and position sit
                    ' at 31, 35 and 39; the same three for tilt sit at 47, 51 and 55; the supply
                    ' reading sits at 59.
                    XPos = CInt(Val("&H" + Mid(Response, 39, 4)))   'read current pan position from the response packet
                    YPos = CInt(Val("&H" + Mid(Response, 55, 4)))    'read current tilt position from the response packet
                    Dim PanPWMValue As Integer
                    Dim TiltPWMValue As Integer
                    Dim PanSpeedValue As Integer
                    Dim TiltSpeedValue As Integer

                    PanPWMValue = CInt(Val("&H" + Mid(Response, 35, 4))) 'read Pan PWM value from the response packet
                    TiltPWMValue = CInt(Val("&H" + Mid(Response, 51, 4))) 'read tilt PWM Value from the response packet
                    PanSpeedValue = CInt(Val("&H" + Mid(Response, 31, 4)))  'read pan speed from the response packet
                    TiltSpeedValue = CInt(Val("&H" + Mid(Response, 47, 4))) 'read tilt speed from the response packet
                    Dim SpeedValue As Integer
                    Dim PSULevel As Single
                    SpeedValue = CInt(Val("&H" + Mid(Response, 59, 4))) 'read PSU reading from the response packet
                    ' The scale depends on which control card the motor-test settings select. For
                    ' a raw reading of 1200, the 6E formula gives 1200 * 2 / 100 = 24.00 V, while
                    ' the other formula gives 1200 * 0.04981, shown as 59.77 V. On that other card
                    ' a raw 482 shows 24.01 V.
                    If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then    '6E control card
                        PSULevel = CSng((SpeedValue * 2) / 100)
                    Else
                        PSULevel = CSng(SpeedValue * 0.04981)   '6 control card
                    End If

                    'save max and min PWM values
                    If PanPWMValue < Camset.MinPanPWM Then Camset.MinPanPWM = PanPWMValue
                    If PanPWMValue > Camset.MaxPanPWM Then Camset.MaxPanPWM = PanPWMValue
                    If TiltPWMValue < Camset.MinTiltPWM Then Camset.MinTiltPWM = TiltPWMValue
                    If TiltPWMValue > Camset.MaxTiltPWM Then Camset.MaxTiltPWM = TiltPWMValue

                    ' Extremes, totals and counts all live on Camset, so the statistics accumulate
                    ' across PotTest calls until Camset's values are reset.
                    Camset.PotTestReading += 1
                    Camset.PWMCount += 1
                    Camset.PanPWMTotal = Camset.PanPWMTotal + PanPWMValue
                    Camset.TiltPWMTotal = Camset.TiltPWMTotal + TiltPWMValue


                    ' CInt rounds halves to the even integer: a pan total of 301 over 2 readings
                    ' gives 150.5 and shows 150, while 303 over 2 gives 151.5 and shows 152.
                    ' PWMCount has just been incremented, so from a zero start it is at least 1
                    ' here.
                    Camset.AveragePanPWM = CInt(Camset.PanPWMTotal / Camset.PWMCount)
                    Camset.AverageTiltPWM = CInt(Camset.TiltPWMTotal / Camset.PWMCount)

                    MotorTestMain.PanPosLabel.Text = Format(XPos, "")
                    MotorTestMain.PanPWMLabel.Text = Format(PanPWMValue, "")
                    MotorTestMain.PanSpeedLabel.Text = Format(PanSpeedValue, "")
                    MotorTestMain.TiltPosLabel.Text = Format(YPos, "")
                    MotorTestMain.TiltPWMLabel.Text = Format(TiltPWMValue, "")
                    MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeedValue, "")
                    MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                    MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                    MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")
                    MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                    MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                    MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")
                    MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") + " V"
                    ' The XML row is numbered by PWMCount and the graph point by PotTestReading.
                    ' Both are incremented together above, so they stay equal unless one is
                    ' changed outside this method.
                    MotorTestMain.WritePotTestToXML(CInt(Camset.PWMCount), XPos, PanPWMValue, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, YPos, TiltPWMValue, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                    MotorTestMain.PlotGraph(Camset.PotTestReading, XPos, PanPWMValue, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, YPos, TiltPWMValue, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                Else
                    ' PotTestControl stays 0 on a timeout, so the next call repeats the request.
                    Camset.Delay(1000)  'wait before trying again
                    Response = ""   'clear response stream and SEND THE COMMANDS AGAIN
                End If
            ' Movement steps take the speed from the motor-test track bar, wait for a 19-byte
            ' reply without using the result, and return to polling. Up and Down leave the pan
            ' flags as they were, so a tilt step after a pan step moves both axes until step 5
            ' stops the unit.
            Case 1 'tilt up
                Up(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                WaitForResponse(500, 19) 'wait for response must be 19 bytes long
                PotTestControl = 0
            Case 2 'tilt down
                Down(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                WaitForResponse(500, 19) 'wait for response must be 19 bytes long
                PotTestControl = 0
            Case 3 'pan left
                Left(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                WaitForResponse(500, 19) 'wait for response must be 19 bytes long
                PotTestControl = 0
            Case 4 'pan right
                Right(MotorTestPTZ.MotorTestSpeedTrackBar.Value)  'pan right
                WaitForResponse(500, 19) 'wait for response must be 19 bytes long
                PotTestControl = 0
            Case 5 'stop mic
                StopMic()
                ' StopMic sends two frames, the idle direction and a zoom stop. The wait takes the
                ' first 38 bytes of whatever arrives.
                WaitForResponse(500, 38) 'wait for response must be 38 bytes long
                PotTestControl = 0
            Case 6
                ' Preset 1 is also the home position stored by LearnHomePosition, so learning
                ' pot-test preset 1 replaces the home position.
                LearnPreset(1) 'PRESET stores Pot Test Preset 1 Position
                PotTestControl = 0
            Case 7
                LearnPreset(2) 'PRESET stores Pot Test Preset 2 Position
                PotTestControl = 0
            Case 8 'preset to pot test preset 1
                GotoPreset(1)
                PotTestControl = 0
            Case 9 'preset to pot test preset 2
                GotoPreset(2)
                PotTestControl = 0
        End Select
    End Sub
    ''' <summary>
    ''' Handles one received byte. While WaitForResponse is active, every byte goes raw into
    ''' Response and the framing fields stay untouched. Otherwise a small state machine splits the
    ''' stream at line feeds. If the first byte after a line feed is a carriage return, the message
    ''' is boot text; anything else starts a counted reply. Bytes before the first line feed only
    ''' update PreviousByte.
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
        Dim FC As Integer = 0
        Dim ID As String = ""
        Dim d As Integer
        Dim Receivehex As String = Utils.CharToHex(Receive)
        ' Every byte is handed to Communications.Receive in its Utils.CharToHex form before any
        ' parsing, in both modes.
        Communications.Receive(Receivehex)
        If DataResponse = True Then
            'receiving data while waiting for a response
            Response = Response + Chr(Receive)
        Else
            ' A line feed ends whatever message is in progress, boot or reply, and resets the
            ' framer. The line feed is then stored as PreviousByte at the end, which lets the next
            ' byte start a new message.
            If Receive = 10 Then
                If MessageType = MessageTypeBoot Then 'end of multiple line message (boot message)
                    ' InStr returns the 1-based position of the "I" in "ID is:", so FC + 6 is the
                    ' first character after the colon. The loop checks FC + 6 to FC + 8 and keeps
                    ' only digits: "ID is: 12" skips the space and yields "12", and "ID is:123"
                    ' yields "123". Digits further along are not read.
                    FC = InStr(Response, "ID is:")
                    If FC > 0 Then 'look for ID is in message, as decoder ID is set here
                        For d = 1 To 3 'read up to 3 digit ID
                            If Mid(Response, FC + 5 + d, 1) Like "[0-9]" Then ID = ID + Mid(Response, FC + 5 + d, 1)
                        Next
                        ' The box is cleared only when an ID line arrives, so boot text builds up
                        ' line by line, and the ID line becomes the first line of the new text.
                        Camset.BootMessage.Text = "" 'clear boot message (stop it growing)
                        Camset.CurrentAddress.Text = ID 'set district address in textbox
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbCrLf
                End If
                Response = "" 'clear response
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' Only the byte right after a line feed can start a message. Both branches exit before
            ' PreviousByte is updated, so it still holds 10 when the next byte is handled.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then 'see if a new response message is starting
                If Receive = 13 Then 'looking for carriage return to start string message (boot message)
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                    Exit Sub
                Else  'if not start of a string message (boot message) record as response (hex data)
                    MessageType = MessageTypeReply
                    ' A reply buffer starts with the line feed itself followed by this byte.
                    ' ReceiveCount therefore starts at 2, and reply positions count the line feed
                    ' as character 1.
                    Response = Chr(PreviousByte) + Chr(Receive) 'add byte to buffer
                    ReceiveCount = 2
                    Exit Sub
                End If
            End If
            If MessageType = MessageTypeBoot Then  'put string message (boot message) into response
                ' Boot text keeps only printable bytes from 32 to 127, so carriage returns are
                ' dropped. ReceiveCount still counts every byte.
                If Receive >= 32 And Receive <= 127 Then 'exclude all characters except legal characters
                    Response = Response + Chr(Receive) 'add byte to buffer
                End If
                ReceiveCount = ReceiveCount + 1
            End If
            If MessageType = MessageTypeReply Then
                Response = Response + Chr(Receive) 'add byte to buffer
                ReceiveCount = ReceiveCount + 1
                ' At the fifth byte, PreviousByte holds the fourth, so buffer characters 4 and 5
                ' are read as a hex count of the whole reply, leading line feed included. For
                ' example, "26" gives 38, the size of the preset replies awaited elsewhere, and
                ' "13" gives 19.
                If ReceiveCount = 5 Then 'look for # bytes at start of reply byte 4 for HEX mode
                    ResponseLength = CInt(Val("&H" + Chr(PreviousByte) + Chr(Receive)))
                End If
                ' Equality is tested on every byte, so this block runs once per reply. Later bytes
                ' are still appended until the next line feed.
                If ReceiveCount = ResponseLength Then  'if received enough bytes flag response_saved=true
                    ResponseSaved = True
                    ' The echo lists every byte of the reply in Utils.CharToHex form, comma
                    ' separated, replacing the label's previous text.
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For d = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + Utils.CharToHex(Asc(Mid(Response, d, 1))) + ","
                    Next
                End If
            End If
            PreviousByte = Receive
        End If
    End Sub
    ''' <summary>
    ''' Checks a command whose last character is its checksum: the XOR of all earlier characters
    ''' plus 128. For "AB" followed by Chr(131), 65 Xor 66 = 3, and 3 plus 128 is 131, so the check
    ''' passes. Characters above 127 can push the XOR to 128 or more; the sum then exceeds 255, and
    ''' the conversion back to Byte throws OverflowException under default overflow checking. An
    ''' empty command fails because Mid is then called with start 0.
    ''' </summary>
    Public Function CheckCS(ByVal Command As String) As Boolean
        Dim Valid As Boolean
        Dim CS As Byte   'store checksum value
        Dim a As Byte
        For a = 1 To Len(Command) - 1 'add all bytes in command together
            CS = CS Xor Asc(Mid(Command, a, 1))
        Next
        CS = CS + 128   'add 80H to value to create checksum
        If CS = Asc(Mid(Command, Len(Command), 1)) Then
            Valid = True
        Else
            Valid = False
        End If
        CheckCS = Valid
    End Function

    ''' <summary>
    ''' Blocks the caller while still pumping UI messages, until Response holds at least
    ''' NumberOfBytes characters or WaitmS has passed, then reports which happened. Only the count
    ''' is checked; content, checksum and any extra bytes are left to the caller. NumberOfBytes is a
    ''' Byte, so 255 is the largest count that can be requested.
    ''' </summary>
    Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
        Dim TimeNow As Double
        Dim a As Integer
        Dim GotData As Boolean
        ' A call made while another wait is running returns the default False without touching
        ' Response.
        If DataResponse = True Then
            Exit Function
        End If
        DataResponse = True
        Response = ""
        TimeNow = DateAndTime.Timer
        ' DateAndTime.Timer counts seconds since midnight, so elapsed time is taken modulo 86400
        ' to survive the rollover. A wait started at 86399.8 and checked at 0.1 gives 0.3 seconds,
        ' which a 500 ms wait compares against 0.5.
        Do While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - TimeNow + 86400) Mod 86400) < (WaitmS / 1000)
            ' DoEvents lets other UI handlers run. A command started from one of them that also
            ' calls WaitForResponse gets False at once and leaves Response and DataResponse to
            ' this wait.
            Application.DoEvents() 'wait for response
        Loop
        ' On success every received byte is echoed to the status label. After a timeout, Response
        ' keeps whatever partial bytes arrived.
        If Len(Response) >= NumberOfBytes Then
            GotData = True
            Camset.ReceiveStatusLabel.Text = "Receive :: "
            For a = 1 To Len(Response)
                Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + Utils.CharToHex(Asc(Mid(Response, a, 1))) + ","
            Next
        Else
            GotData = False
        End If
        ' Clearing the flag hands later bytes back to the framer, whose state is as it was before
        ' the wait.
        DataResponse = False
        WaitForResponse = GotData
    End Function
    Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
        PotTestControl = Control
    End Sub
    Public Function MaxPreset() As Integer Implements Control.MaxPreset
        MaxPreset = MaxPresetNo
    End Function
    ''' <summary>
    ''' Recall sends the preset number minus one, in the same command form LearnPreset uses for
    ''' numbers up to 64 with plus 99. Recalling preset 1 therefore carries 0, while learning it
    ''' carries 100. The reply is awaited but not checked.
    ''' </summary>
    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
        Data = "00219F0:0022" + Utils.CharToHex(Preset - 1) + "0" 'goto preset X (steering bits set to 0)
        Send(Data)
        WaitForResponse(Camset.DefaultWait, 38) 'wait for reply stream (if any)
    End Sub
    ''' <summary>
    ''' Chooses between two command forms at 64. Preset 64 is sent as 163 in the first form, while
    ''' 65 is sent as 65 in the second. Many feature switches call this with a reserved number:
    ''' PTZ_SCALE_ON (59) goes out as 158 in the first form, and PAN_REVERSE_ON_PRESET (192) as 192
    ''' in the second.
    ''' </summary>
    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
        If Preset <= 64 Then 'learn preset 0 to 64
            Data = "00219F0:0022" + Utils.CharToHex(Preset + 99) + "0"
        Else
            Data = "0021F00:0022" + Utils.CharToHex(Preset) + "0"
        End If
        Send(Data)
        WaitForResponse(Camset.DefaultWait, 38) 'wait for reply stream (if any) must be 38 bytes 
    End Sub
    ''' <summary>
    ''' Builds one movement command from the stored flags: "D8", a direction character chosen from
    ''' the pan and tilt flags, then the scaled pan and tilt speeds. With both axes off it sends
    ''' "1", which is how StopMic stops movement. After Left(50) then Up(50), both axes are on,
    ''' panning left and tilting up, so the character is "9" and each speed scales to 128.
    ''' </summary>
    Public Sub ManualControl()
        Dim Command As Integer = 0
        Data = "D8" 'set direction
        If PanOn = False Then
            If TiltOn = True Then
                If TiltDown = True Then
                    Data = Data + "E" 'tilt down zero pan
                Else
                    Data = Data + "A" 'tilt up zero pan
                End If
            Else
                Data = Data + "1" 'no pan no tilt
            End If
        Else
            If TiltOn = False Then
                If PanRight = True Then
                    Data = Data + "C" 'zero tilt pan right
                Else
                    Data = Data + "8" 'zero tilt pan left
                End If
            Else
                If PanRight = True Then
                    If TiltDown = True Then
                        Data = Data + "D" 'pan right and tilt down
                    Else
                        Data = Data + "B" 'pan right and tilt up
                    End If
                Else
                    If TiltDown = True Then
                        Data = Data + "F" 'pan left and tilt down
                    Else
                        Data = Data + "9" 'pan left and tilt up
                    End If
                End If
            End If
        End If
        ' Both speeds are always sent. An idle axis carries whatever speed was last stored for it.
        Data = Data + Utils.CharToHex(ScaleSpeed(PanSpeed)) + Utils.CharToHex(ScaleSpeed(TiltSpeed))
        Send(Data)
    End Sub
    ''' <summary>
    ''' Maps a percentage to the range 1 to 255 using CInt, which rounds halves to even. 50 gives
    ''' 127.5, which becomes 128. 0 gives 0, which is raised to 1. 150 gives 382.5, which rounds to
    ''' 382 and is capped at 255. Negative input is also raised to 1.
    ''' </summary>
    Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
        Dim HexSpeed As Integer 'scaled speed value
        HexSpeed = CInt(2.55 * SpeedPercent)
        If HexSpeed < 1 Then HexSpeed = 1 'do not let speed go lower than 1
        If HexSpeed > MaxSpeed Then HexSpeed = MaxSpeed  'do not let speed go higher than 255 (FF)
        Return HexSpeed
    End Function
    ''' <summary>
    ''' Wraps a body in the device frame and hands it to Communications.Transmit without waiting.
    ''' The frame is STX, "AD", the unit address, ";GC", a length code, ":", the body and ETX. The
    ''' address is Val of the main form's address box, so an empty or non-numeric box addresses unit
    ''' 0.
    ''' </summary>
    Public Sub Send(ByVal Data As String)
        Dim Address As String
        Address = Utils.CharToHex(CInt(Val(Camset.CurrentAddress.Text)))
        Dim Dir As String
        ' The length code follows the body length. "0021F02:0022000" has 15 characters and gets
        ' "F". 7-character bodies, and lengths not listed such as "WFF" (3) or "r8101040002FF"
        ' (13), get "7". A new command of an unlisted length is therefore sent with "7".
        Select Case Len(Data)
            Case 7
                Dir = "7"
            Case 15
                Dir = "F"
            Case 22
                Dir = "N"
            Case 30
                Dir = "N"
            Case 38
                Dir = "V"
            Case 46
                Dir = "^"
            Case 54
                Dir = "f"
            Case 62
                Dir = "n"
            Case 70
                Dir = "v"
            Case 78
                Dir = "~"
            Case 86
                Dir = "("
            Case Else
                Dir = "7"
        End Select
        ' Chr(&H2) and Chr(&H3) are the ASCII start-of-text and end-of-text controls bracketing
        ' the frame. Data here is the parameter, so the class field keeps the bare body.
        Data = Chr(&H2) + "AD" + Address + ";GC" + Dir + ":" + Data + Chr(&H3)
        Communications.Transmit(Data)
    End Sub

    ''' <summary>
    ''' Sets only the tilt flags and speed. The pan flags keep their last values, so a pan already
    ''' running continues and the command covers both axes.
    ''' </summary>
    Public Sub Up(ByVal Speed As Integer) Implements Control.Up
        'tilt up
        TiltOn = True
        TiltDown = False
        TiltSpeed = Speed '0x00 - 0xFF  slow high speed
        ManualControl()
    End Sub
    Public Sub Down(ByVal Speed As Integer) Implements Control.Down
        'tilt down
        TiltOn = True
        TiltDown = True
        TiltSpeed = Speed '0x00 - 0xFF  slow high speed
        ManualControl()
    End Sub

    ''' <summary>
    ''' Mirrors Up and Down for the pan axis. The tilt flags are left as they were.
    ''' </summary>
    Public Sub Left(ByVal Speed As Integer) Implements Control.Left
        'pan left
        PanOn = True
        PanRight = False
        PanSpeed = Speed '0x00 - 0xFF  slow to high speed
        ManualControl()
    End Sub
    Public Sub Right(ByVal Speed As Integer) Implements Control.Right
        'pan Right
        PanOn = True
        PanRight = True
        PanSpeed = Speed '0x00 - 0xFF  slow to high speed
        ManualControl()
    End Sub

    ''' <summary>
    ''' Clears both axis flags so ManualControl sends the idle direction, then sends a separate zoom
    ''' stop with no wait between them or after. ManualControl does not read StopIris or FocusOn.
    ''' </summary>
    Public Sub StopMic() Implements Control.StopMic
        'STOP MIC 
        PanOn = False
        TiltOn = False
        StopIris = True
        FocusOn = False
        ManualControl()

        Data = "2021224" 'zoom stop
        Send(Data)
    End Sub
    ''' <summary>
    ''' As with the other lens commands, the wait result is not used.
    ''' </summary>
    Public Sub ZoomIn() Implements Control.ZoomIn
        Data = "2021228" 'Zoom In
        Send(Data)
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    Public Sub ZoomOut() Implements Control.ZoomOut
        Data = "202122C" 'Zoom out
        Send(Data)
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    ''' <summary>
    ''' Besides sending, this ticks the manual focus radio on AuxQuickStart. PanasonicMenuValUp
    ''' calls this method too, so menu value changes also tick that radio.
    ''' </summary>
    Public Sub FocusNear() Implements Control.FocusNear
        Data = "202126E" 'focus near
        Send(Data)
        AuxQuickStart.ManualFocusRadio.Checked = True 'select manual focus
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes 
    End Sub
    Public Sub FocusFar() Implements Control.FocusFar
        Data = "202126A" 'foucus far
        Send(Data)
        AuxQuickStart.ManualFocusRadio.Checked = True 'select manual focus
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    ''' <summary>
    ''' Ticks the manual iris radio after sending. PanasonicMenuPosUp calls this method, so moving
    ''' the menu cursor ticks it as well.
    ''' </summary>
    Public Sub IrisOpen() Implements Control.IrisOpen
        'open iris
        Data = "0021002"
        Send(Data)
        AuxQuickStart.ManualIrisRadio.Checked = True 'select manual iris
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    Public Sub IrisClose() Implements Control.IrisClose
        'close iris 
        Data = "0021003"
        Send(Data)
        AuxQuickStart.ManualIrisRadio.Checked = True  'select manual iris
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    ''' <summary>
    ''' Unlike IrisOpen and IrisClose, this leaves the iris radios unchanged.
    ''' </summary>
    Public Sub AutoIris() Implements Control.AutoIris
        Data = "2021005"
        Send(Data)
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    Public Sub ManualIris() Implements Control.ManualIris
    End Sub
    Public Sub AutoFocus() Implements Control.AutoFocus
        Data = "2021A1A"
        Send(Data)
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    Public Sub ManualFocus() Implements Control.ManualFocus
    End Sub
    ''' <summary>
    ''' The wiper checkbox state picks which of two bodies to send. The reply is awaited but not
    ''' checked.
    ''' </summary>
    Public Sub Wiper() Implements Control.Wiper
        ' Turn on wiper and start wipe cycle
        If AuxQuickStart.WiperCheck.Checked = True Then
            Data = "2021000" 'wiper on
            Send(Data)
        Else
            Data = "2021001" 'wiper off
            Send(Data)
        End If
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    ''' <summary>
    ''' PTZ scale on and off use presets 59 and 58, both below 64, so they go out as 158 and 157.
    ''' </summary>
    Public Sub PTZScale() Implements Control.PTZScale
        If AuxQuickStart.PTZScaleCheck.Checked = True Then
            LearnPreset(PTZ_SCALE_ON)  'turn PTZ Scale on

        Else
            LearnPreset(PTZ_SCALE_OFF) 'turn PTZ Scale off
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as Wiper, driven by the washer checkbox.
    ''' </summary>
    Public Sub Washer() Implements Control.Washer
        If AuxQuickStart.WasherCheck.Checked = True Then
            Data = "2021160"
            Send(Data)
        Else
            Data = "2021161" 'washer off
            Send(Data)
        End If
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    ''' <summary>
    ''' Same pattern as Wiper, driven by the IR checkbox.
    ''' </summary>
    Public Sub IR() Implements Control.IR
        If AuxQuickStart.IRCheck.Checked = True Then
            Data = "0021040" 'IR on
            Send(Data)
        Else
            Data = "0021041" 'IR Off
            Send(Data)
        End If
        WaitForResponse(Camset.DefaultWait, 19) 'wait for reply stream (if any) must be 19 bytes
    End Sub
    ''' <summary>
    ''' Resends the current movement state through ManualControl; the digital zoom setting itself
    ''' goes through DigitalZoomOn and DigitalZoomOff.
    ''' </summary>
    Public Sub DigitalZoom() Implements Control.DigitalZoom
        ManualControl()
    End Sub
    Public Sub AutoPan() Implements Control.AutoPan
        ManualControl()
    End Sub
    ''' <summary>
    ''' Each feature switch from here on is a LearnPreset call on a reserved number. Through
    ''' LearnPreset, each one waits up to Camset.DefaultWait for 38 bytes.
    ''' </summary>
    Public Sub PanReverseOn() Implements Control.PanReverseOn
        LearnPreset(PAN_REVERSE_ON_PRESET) 'turn pan reverse on
    End Sub
    Public Sub PanReverseOff() Implements Control.PanReverseOff
        LearnPreset(PAN_REVERSE_OFF_PRESET) 'turn pan reverse off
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
        'AUTO FLIP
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
    ''' <summary>
    ''' The power bodies are 13 characters long, a length Send does not list, so they go out with
    ''' length code "7" and no reply is awaited.
    ''' </summary>
    Public Sub CameraPowerOn() Implements Control.CameraPowerOn
        Data = "r8101040002FF"
        Send(Data)
    End Sub
    Public Sub CameraPowerOff() Implements Control.CameraPowerOff
        Data = "r8101040003FF"
        Send(Data)
    End Sub
    Public Sub AutoIROn() Implements Control.AutoIROn
        'AUTO IR On
        LearnPreset(AUTO_IR_ON_PRESET)
    End Sub
    Public Sub AutoIROff() Implements Control.AutoIROff
        LearnPreset(AUTO_IR_OFF_PRESET)
    End Sub

    ''' <summary>
    ''' Asks for six readings, with one request and one 36-byte wait each, and writes each to its
    ''' label as it arrives. The value is four hex characters at positions 27 to 30, divided by 10;
    ''' temperatures also subtract 40. "0258" (600) shows 20 and humidity "01F4" (500) shows 50. A
    ''' missed reply leaves that label unchanged, and the loop moves on.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity
        Dim Index As Byte
        For Index = 0 To 5
            Data = "0021F01:0022" + Utils.CharToHex(Index) + "0" 'get Each Temp/Humidity
            Send(Data)
            If WaitForResponse(500, 36) Then 'must be 36 bytes, wait 500 mS 
                Select Case Index
                    Case 0 'Get Current Temperature
                        ' A field that reads as 0 shows -40 here, not a blank.
                        TemperatureTimers.CurrentTempLabel.Text = CStr((Val("&H" + Mid(Response, 27, 4)) / 10) - 40)
                    Case 1 'Get Max Temp
                        TemperatureTimers.MaxTempLabel.Text = CStr((Val("&H" + Mid(Response, 27, 4)) / 10) - 40)
                    Case 2 'Get Min Temp
                        TemperatureTimers.MinTempLabel.Text = CStr((Val("&H" + Mid(Response, 27, 4)) / 10) - 40)
                    Case 3 'Get Current Humidity
                        TemperatureTimers.CurrentHumidityLabel.Text = CStr(Val("&H" + Mid(Response, 27, 4)) / 10)
                    Case 4 'Get Max Humidity
                        TemperatureTimers.MaxHumidityLabel.Text = CStr(Val("&H" + Mid(Response, 27, 4)) / 10)
                    Case 5 'Get Min Humidity
                        TemperatureTimers.MinHumidityLabel.Text = CStr(Val("&H" + Mid(Response, 27, 4)) / 10)
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Requests indexes 7 to 13, one per label group. Each 36-byte reply gives a 4-character count
    ''' at 27, split by \ 7 and Mod 7 into the W and D labels, plus 2-character values at 31, 33 and
    ''' 35 for H, M and S. A count of 16 (0010) shows 02 and 02; the "0#" format pads single digits
    ''' to two.
    ''' </summary>
    Public Sub GetTimers() Implements Control.GetTimers
        Dim Response_Low As Integer
        Dim Response_High As Integer
        Dim Index As Byte
        For Index = 7 To 13
            Data = "0021F01:0022" + Utils.CharToHex(Index) + "0" 'get Each Temp/Humidity Timer
            Send(Data)
            If WaitForResponse(500, 36) Then 'must be 36 bytes, wait 500 mS
                Response_Low = CInt(Val("&H" + Mid(Response, 27, 4)))
                Response_High = CInt(Val("&H" + Mid(Response, 31, 2)))
                Dim Response4_1 As Integer
                Response4_1 = CInt(Val("&H" + Mid(Response, 33, 2)))
                Dim Response4_2 As Integer
                Response4_2 = CInt(Val("&H" + Mid(Response, 35, 2)))
                Select Case Index
                    Case 7 'Get SinceBuilt
                        TemperatureTimers.SinceBuiltW.Text = Format(Response_Low \ 7, "0#")
                        TemperatureTimers.SinceBuiltD.Text = Format(Response_Low Mod 7, "0#")
                        TemperatureTimers.SinceBuiltH.Text = Format(Response_High, "0#")
                        TemperatureTimers.SinceBuiltM.Text = Format(Response4_1, "0#")
                        TemperatureTimers.SinceBuiltS.Text = Format(Response4_2, "0#")
                    Case 8 'Get OnTour
                        TemperatureTimers.OnTourW.Text = Format(Response_Low \ 7, "0#")
                        TemperatureTimers.OnTourD.Text = Format(Response_Low Mod 7, "0#")
                        TemperatureTimers.OnTourH.Text = Format(Response_High, "0#")
                        TemperatureTimers.OnTourM.Text = Format(Response4_1, "0#")
                        TemperatureTimers.OnTourS.Text = Format(Response4_2, "0#")
                    Case 9 'Get Panning
                        TemperatureTimers.PanningW.Text = Format(Response_Low \ 7, "0#")
                        TemperatureTimers.PanningD.Text = Format(Response_Low Mod 7, "0#")
                        TemperatureTimers.PanningH.Text = Format(Response_High, "0#")
                        TemperatureTimers.PanningM.Text = Format(Response4_1, "0#")
                        TemperatureTimers.PanningS.Text = Format(Response4_2, "0#")
                    Case 10 'Get Tilting
                        TemperatureTimers.TiltingW.Text = Format(Response_Low \ 7, "0#")
                        TemperatureTimers.TiltingD.Text = Format(Response_Low Mod 7, "0#")
                        TemperatureTimers.TiltingH.Text = Format(Response_High, "0#")
                        TemperatureTimers.TiltingM.Text = Format(Response4_1, "0#")
                        TemperatureTimers.TiltingS.Text = Format(Response4_2, "0#")
                    Case 11 'Get Stationary
                        TemperatureTimers.StationaryW.Text = Format(Response_Low \ 7, "0#")
                        TemperatureTimers.StationaryD.Text = Format(Response_Low Mod 7, "0#")
                        TemperatureTimers.StationaryH.Text = Format(Response_High, "0#")
                        TemperatureTimers.StationaryM.Text = Format(Response4_1, "0#")
                        TemperatureTimers.StationaryS.Text = Format(Response4_2, "0#")
                    Case 12 'Get Wiping
                        TemperatureTimers.WipingW.Text = Format(Response_Low \ 7, "0#")
                        TemperatureTimers.WipingD.Text = Format(Response_Low Mod 7, "0#")
                        TemperatureTimers.WipingH.Text = Format(Response_High, "0#")
                        TemperatureTimers.WipingM.Text = Format(Response4_1, "0#")
                        TemperatureTimers.WipingS.Text = Format(Response4_2, "0#")
                    Case 13 'Get IR
                        TemperatureTimers.IRW.Text = Format(Response_Low \ 7, "0#")
                        TemperatureTimers.IRD.Text = Format(Response_Low Mod 7, "0#")
                        TemperatureTimers.IRH.Text = Format(Response_High, "0#")
                        TemperatureTimers.IRM.Text = Format(Response4_1, "0#")
                        TemperatureTimers.IRS.Text = Format(Response4_2, "0#")
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same request form as the readings, with 06 in the index place, between the humidity
    ''' indexes ending at 5 and the timer indexes starting at 7. No reply is awaited.
    ''' </summary>
    Public Sub ClearStatistics() Implements Control.ClearStatistics
        Data = "0021F01:0022060"
        Send(Data)
    End Sub
    ''' <summary>
    ''' Accepts digits only. Each digit becomes the Hex of its character code, so "12" is sent as
    ''' "[003132". The first non-digit shows an error and nothing is sent. An empty serial sends
    ''' "[00" alone.
    ''' </summary>
    Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
        'Set Serial Number
        'characters are Hex converted from Ascii, for example ASCII 1 is HEX 31
        Dim Index As Byte
        Data = "[00"
        For Index = 1 To CByte(Len(Serial))
            If Mid(Serial, Index, 1) Like "[0-9]" Then
                Data = Data + Hex(Asc(Mid(Serial, Index, 1)))
            Else
                MsgBox("Invalid Serial Number", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        Next
        Send(Data)
    End Sub
    Public Sub GetSerialNumber() Implements Control.GetSerialNumber
    End Sub
    ''' <summary>
    ''' Alarm 1 learns preset 31 and alarm 8 learns preset 38. SetupForm enables only the first
    ''' eight position buttons.
    ''' </summary>
    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
        LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1) 'multi alarm presets start at 31, alarm 1=31
    End Sub
    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
    End Sub
    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
    End Sub
    Public Sub LearnWashPos() Implements Control.LearnWashPos
        LearnPreset(WASHWIPE_PRESET) 'washwipe preset location
    End Sub
    Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
        LearnPreset(AUTO_ALARM_GOTO_PRESET) 'auto alarm preset is preset 49
    End Sub
    Public Sub FindEndStops() Implements Control.FindEndStops
        LearnPreset(FIND_END_STOPS)
    End Sub
    Public Sub ShowBootMessage() Implements Control.ShowBootMessage
        LearnPreset(SHOW_STARTUP_MESS)
    End Sub
    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
        Data = "0021F03:0022" + Utils.CharToHex(RelayData) + "0"
        Send(Data)
    End Sub
    Public Sub RecalibrateNow() Implements Control.RecalibrateNow
    End Sub
    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
    End Sub
    Public Sub SSTopLeft() Implements Control.SSTopLeft
        LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET) 'Preset 127: Set Soft Stop Top Left
    End Sub
    Public Sub SSBottomRight() Implements Control.SSBottomRight
        LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)  'Preset 128: Set Soft Stop Bottom Right
    End Sub
    Public Sub NDZTopLeft() Implements Control.NDZTopLeft
        LearnPreset(NONDWELL_TOP_LEFT_PRESET)  'Preset 129: Set Non-Dwell Zone Top Left
    End Sub
    Public Sub NDZBottomRight() Implements Control.NDZBottomRight
        LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET) 'Preset 130: Set Non-Dwell Zone Bottom Right

    End Sub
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
    ''' Sends the two bytes as separate frames, Byte1 first, without waiting between them or for a
    ''' reply.
    ''' </summary>
    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
        Data = "2021E00:2022" + Utils.CharToHex(Byte1) + "0"
        Send(Data)
        Data = "2021E01:2022" + Utils.CharToHex(Byte2) + "0"
        Send(Data)
    End Sub
    ''' <summary>
    ''' Encodes the caption as two-character codes and sends it with its type, screen position and
    ''' colour, read from the caption form's radios. The radios are tested in order and each checked
    ''' one overwrites the string, so the last checked wins. If none is checked, the defaults "0000"
    ''' and "00" remain.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
        Dim LocationString As String = "0000"
        Dim Colour_String As String = "00"
        Dim Padding_String As String
        Dim CaptionTypeString As String
        Dim CaptionLength As String
        Dim a As Byte
        Dim CharCode As String = "00"
        CaptionTypeString = Utils.CharToHex(CaptionType)
        ' The middle column is 12 minus half the caption length, rounded half to even by CInt; the
        ' right column is 24 minus the length. For "HELLO" (5 characters) these are 9.5, rounded
        ' to 10, and 19.
        CaptionLength = Utils.CharToHex(CInt(12 - (Len(Caption) / 2)))
        Padding_String = Utils.CharToHex(24 - Len(Caption))

        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True Then LocationString = "0000"
        If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True Then LocationString = "00" + CaptionLength
        If SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Then LocationString = "00" + Padding_String
        If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True Then LocationString = "0500"
        If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True Then LocationString = "05" + CaptionLength
        If SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Then LocationString = "05" + Padding_String
        If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Then LocationString = "0A00"
        If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Then LocationString = "0A" + CaptionLength
        If SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then LocationString = "0A" + Padding_String

        If SettingsCaptions.CaptionColourWhiteRadio.Checked = True Then Colour_String = "00"
        If SettingsCaptions.CaptionColourYellowRadio.Checked = True Then Colour_String = "01"
        If SettingsCaptions.CaptionColourPurpleRadio.Checked = True Then Colour_String = "02"
        If SettingsCaptions.CaptionColourRedRadio.Checked = True Then Colour_String = "03"
        If SettingsCaptions.CaptionColourCyanRadio.Checked = True Then Colour_String = "04"
        If SettingsCaptions.CaptionColourGreenRadio.Checked = True Then Colour_String = "05"
        If SettingsCaptions.CaptionColourBlueRadio.Checked = True Then Colour_String = "06"

        Dim CaptionHex As String = Nothing
        For a = 1 To Len(Caption)
            ' Letters map from A = 0 to Z = 25, and digits 1 to 9 map to their code minus 19,
            ' giving 30 to 38. Zero and the listed punctuation have fixed codes. With the default
            ' binary comparison for Like, lowercase letters fall through to the space code.
            If Mid(Caption, a, 1) Like "[A-Z]" Then
                CharCode = Utils.CharToHex(Asc(Mid(Caption, a, 1)) - 65)
            ElseIf Mid(Caption, a, 1) Like "[1-9]" Then
                CharCode = Utils.CharToHex(Asc(Mid(Caption, a, 1)) - 19)
            Else
                Select Case Mid(Caption, a, 1)
                    Case "0"
                        CharCode = "27"
                    Case " "
                        CharCode = "1B"
                    Case "-"
                        CharCode = "4F"
                    Case "/"
                        CharCode = "4E"
                    Case "."
                        CharCode = "4C"
                    Case ","
                        CharCode = "4D"
                    Case ":"
                        CharCode = "4A"
                    Case Chr(39)
                        CharCode = "4B"
                    Case "?"
                        CharCode = "1C"
                    Case "!"
                        CharCode = "1D"
                    Case "&"
                        CharCode = "1A"
                    Case Else
                        CharCode = "1B" 'insert space on other chars
                End Select
            End If
            CaptionHex = CaptionHex + CharCode
        Next
        ' Pads with space codes up to 21 codes. "HELLO" has 5 codes, so the loop runs from 5 to 20
        ' and adds 16. A caption of 21 or more characters is sent as it is, neither padded nor
        ' cut.
        For a = CByte(Len(CaptionHex) \ 2) To 20  'padd out caption with spaces
            CaptionHex = CaptionHex + "1B"
        Next
        ' The body is "y", then type, location, colour and codes. Its total length, which depends
        ' on Utils.CharToHex output, decides the length code Send picks.
        Data = "y" + CaptionTypeString + LocationString + Colour_String + CaptionHex
        Send(Data)
    End Sub
    Public Sub ToggleCaptions() Implements Control.ToggleCaptions
        Data = "q20"
        Send(Data)
    End Sub
    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
        Data = "q04" 'toggle Caption mode (Auto or manual)
        Send(Data)
    End Sub
    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
        Data = "B" + Utils.CharToHex(SectorNo)
        Data = Data + Utils.CharToHex(SectorStart)
        Data = Data + Utils.CharToHex(SectorEnd)
        Send(Data)
    End Sub
    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
        LearnPreset(OSD_ON)
    End Sub
    Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
        LearnPreset(OSD_ON)
    End Sub
    Public Sub DisplayMenu() Implements Control.DisplayMenu
    End Sub
    Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
    End Sub
    Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
    End Sub
    Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
    End Sub
    Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
    End Sub
    Public Sub CancelCommsTest() Implements Control.CancelCommsTest
        TestCancelled = True 'set test cancelled flag so that search for alarm / cam /mic  comm stops
    End Sub
    Public Sub DetectMics() Implements Control.DetectMics
    End Sub
    Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
        Data = "l01" + Utils.CharToHex(Alarm) + "0000"
        Send(Data)
    End Sub
    Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
        Data = "l01000000"
        Send(Data)
    End Sub
    Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
        Data = "l020000" + Utils.CharToHex(Channel)
        Send(Data)
    End Sub
    ''' <summary>
    ''' Tour n is selected by learning preset 86 + n, so tour 1 is 87 and tour 6 is 92, both sent in
    ''' LearnPreset's second form. Then "T" is sent without a wait.
    ''' </summary>
    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1) 'tours are in presets 87 to 92  (87=tour1, 88=tour2, 89=tour3)
        Data = "T"
        Send(Data)
    End Sub
    ''' <summary>
    ''' Selects the tour the same way as StartPresetTour, then sends the pattern start.
    ''' </summary>
    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1) 'Preset must be equal to Pattern Tour 1 then send command
        Data = "2021490" 'start pattern
        Send(Data)
    End Sub
    ''' <summary>
    ''' Selects the tour, then sends the preset list in blocks of eight, one frame per block: "R00",
    ''' dwell, block number and eight preset numbers. With MaxPresetNo = 42, 42 \ 8 = 5 gives blocks
    ''' 0 to 5 covering 1 to 48, and block 5 carries 41, 42 and six zeros. MaxPresetNo here is the
    ''' parameter, not the class constant.
    ''' </summary>
    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
        Dim Sector, Index, Preset As Byte
        For Sector = 0 To MaxPresetNo \ 8 'SEND THE SEQUENCE
            Data = "R00" + Utils.CharToHex(Dwell) + Utils.CharToHex(Sector) ' sectors 0 to 5 (0-41)
            For Index = 1 To 8
                Preset = CByte((Index + (Sector * 8)))
                ' Numbers past MaxPresetNo are sent as 0, filling out the last block.
                If Preset > MaxPresetNo Then Preset = 0
                Data = Data + Utils.CharToHex(Preset)
            Next
            Send(Data)
        Next
    End Sub
    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1) 'Preset must be equal to Pattern Tour 1 then send command
        Data = "2021494" 'start pattern record
        Send(Data)
    End Sub
    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
        Data = "2021491" 'stop pattern
        Send(Data)
    End Sub
    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
    End Sub
    ''' <summary>
    ''' Sends the change to the unit at the address shown on the main form. That box is not updated
    ''' here, so later frames still carry the old address until the box is changed. Returns False
    ''' only when the user cancels the zero-address prompt. Values above 254 are forced to 1 and
    ''' shown in the settings box, while negative values pass through unchanged.
    ''' </summary>
    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
        Dim Success As Boolean = False
        If NewAddress = 0 Then
            Dim Result As MsgBoxResult
            Result = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
            ' GoTo skips the send and leaves Success False.
            If Result = MsgBoxResult.Cancel Then GoTo EndChangeAddress
        End If
        If NewAddress > 254 Then
            NewAddress = 1
            MicSettings.NewAddress.Text = "1"
            MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
        End If
        Data = "0021F07:0022" + Utils.CharToHex(NewAddress) + "0"
        Send(Data)
        Success = True
EndChangeAddress:
        Return Success
    End Function
    Public Sub ResetMic() Implements Control.ResetMic
        Data = "WFF"
        Send(Data)
    End Sub
    Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
        Data = "W80"
        Send(Data)
    End Sub
    ''' <summary>
    ''' Only the exact baud text "Toggle 9600/4800" sends anything; no reply is awaited.
    ''' </summary>
    Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
        If BaudRate = "Toggle 9600/4800" Then
            Data = "q80"
            Send(Data)
        End If
    End Sub
    Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
    End Sub
    Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
    End Sub
    Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
    End Sub
    Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
    End Sub
    Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
    End Sub
    Public Sub ThermalLowGain() Implements Control.ThermalLowGain
    End Sub
    Public Sub ThermalHighGain() Implements Control.ThermalHighGain
    End Sub
    Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
    End Sub
    Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
    End Sub
    Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
    End Sub
    Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
    End Sub
    Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
    End Sub
    Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
    End Sub
    Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
    End Sub
    Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
    End Sub
    Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
    End Sub
    Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
    End Sub
    Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
    End Sub
    Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
    End Sub
    Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
    End Sub
    Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
    End Sub
    Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
    End Sub
    Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
    End Sub
    Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
    End Sub
    Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
    End Sub
    Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
    End Sub
    Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
    End Sub
    Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
    End Sub
    Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
    End Sub
    Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
    End Sub
    Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
    End Sub
    Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
    End Sub
    ''' <summary>
    ''' Parses pairs of hex digits separated by any other character and sends the decoded characters
    ''' as one body. Only digits and uppercase A to F count as hex, and every separator must follow
    ''' exactly two. "41 42" sends "AB", framed with length code "7". "41  42", "4 42" or a trailing
    ''' separator shows the format error. Each value must lie between 21 and 126 decimal (15 to 7E
    ''' hex); anything else shows the value error, and nothing is sent.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
        Dim Index As Integer
        Dim ByteBuffer As String = Nothing  'store two bytes
        Data = Nothing
        For Index = 1 To Len(Command)
            If IsNumeric(Mid(Command, Index, 1)) Or Mid(Command, Index, 1) Like "[A-F]" Then
                ByteBuffer = ByteBuffer + Mid(Command, Index, 1)
            Else
                If Len(ByteBuffer) <> 2 Then
                    MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, Title:="Info")
                    Exit Sub
                Else
                    If Val("&H" + ByteBuffer) >= 21 And Val("&H" + ByteBuffer) <= 126 Then 'check byte value is within limits
                        Data = Data + Chr(Val("&H" + ByteBuffer))
                        ByteBuffer = Nothing
                    Else
                        MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, Title:="Info")
                        Exit Sub
                    End If
                End If
            End If
        Next
        If Len(ByteBuffer) <> 2 Then
            MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, Title:="Info")
            Exit Sub
        Else
            If Val("&H" + ByteBuffer) >= 21 And Val("&H" + ByteBuffer) <= 126 Then 'check byte value is within limits
                Data = Data + Chr(Val("&H" + ByteBuffer))
                ByteBuffer = Nothing
                ' The decoded text is framed like any other body, with no checksum or wait added
                ' here.
                Send(Data)
            Else
                MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, Title:="Info")
                Exit Sub

            End If
        End If
    End Sub
    ''' <summary>
    ''' Configures the shared forms for this unit type. It passes 4800, no parity, 8 and 1 to
    ''' Camset.SetupCommPort, limits the baud list to 4800, and enables or disables each control
    ''' group. Groups whose methods in this class have empty bodies are disabled, including the
    ''' thermal, Privacy4, comms-test and EEPROM controls.
    ''' </summary>
    Public Sub SetupForm() Implements Control.SetupForm
        ' List-change events are switched off while the controls change, so clearing and refilling
        ' the baud list below does not run handlers that update text boxes. The last line turns
        ' them back on.
        Camset.EnableListChanges = False 'disbale events that may cause list changes to update textboxes
        Camset.SetupCommPort(4800, IO.Ports.Parity.None, 8, 1)
        Camset.ConfigureMicCommsButton.Enabled = True
        SettingsControl.SSBottomRightButton.Enabled = True
        SettingsControl.SSTopLeftButton.Enabled = True
        SettingsControl.ClearSoftStopsButton.Enabled = True
        SettingsControl.ClearNonDwellButton.Enabled = False
        SettingsControl.NDZBottomRightButton.Enabled = False
        SettingsControl.NDZTopLeftButton.Enabled = False
        ' Tour recording and playing are enabled, while the tour method fields and the set-tour
        ' button are disabled.
        PresetsTours.StartTourButton.Enabled = False
        PresetsTours.PresetTourNumberText.Enabled = False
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
        MicSettings.MicBaudRateList.Enabled = False
        CamsetSettings.TwoWire.Enabled = True
        CamsetSettings.HalfDuplex.Enabled = True
        CamsetSettings.FourWire.Enabled = True
        AuxQuickStart.MenuButton.Enabled = False
        PTZControls.UpButton.Enabled = True
        PTZControls.ZoomOutButton.Enabled = True
        PTZControls.ZoomInButton.Enabled = True
        AuxQuickStart.OnScreenDataCheck.Enabled = True
        AuxQuickStart.AutoPanCheck.Enabled = False
        AuxQuickStart.DZCheck.Enabled = False
        AuxQuickStart.IRCheck.Enabled = True
        AuxQuickStart.WasherCheck.Enabled = True
        AuxQuickStart.WiperCheck.Enabled = True
        AuxQuickStart.PTZScaleCheck.Enabled = False
        AuxQuickStart.SlowZoomCheck.Enabled = False
        AuxQuickStart.AutoFocusRadio.Enabled = True
        AuxQuickStart.FocusFarButton.Enabled = True
        AuxQuickStart.FocusNearButton.Enabled = True
        AuxQuickStart.ManualFocusRadio.Enabled = False
        AuxQuickStart.IrisControls.Enabled = True
        AuxQuickStart.IrisCloseButton.Enabled = True
        AuxQuickStart.IrisOpenButton.Enabled = True
        AuxQuickStart.ManualIrisRadio.Enabled = False
        AuxQuickStart.AutoIrisRadio.Enabled = True
        PTZControls.SpeedTrackBar.Enabled = True
        PTZControls.StopButton.Enabled = True
        PTZControls.DownButton.Enabled = True
        PTZControls.RightButton.Enabled = True
        PTZControls.LeftButton.Enabled = True
        Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
        Camset.ShowBootMessageToolStripMenuItem.Enabled = True
        Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
        Camset.ResetMICToolStripMenuItem.Enabled = False
        MicSettings.NewAddress.Enabled = True
        Camset.SiteText.Visible = False
        Camset.SiteLabel.Visible = False
        Camset.CurrentAddress.Enabled = True
        Camset.CamsetBaudRateList.Enabled = True 'enable baudate selection on main screen
        ' The list is cleared and refilled with 4800 only, matching the rate given to
        ' SetupCommPort above.
        Camset.CamsetBaudRateList.Items.Clear()
        Camset.CamsetBaudRateList.Items.Add("4800")
        Camset.CamsetBaudRateList.SelectedItem = "4800"
        PresetsTours.PlayTourButton.Enabled = True
        PresetsTours.PatternTourNumberText.Enabled = False
        MicSettings.MicProtocolList.Enabled = False
        AuxQuickStart.AuxValueText.Enabled = False
        AuxQuickStart.AuxOnButton.Enabled = False
        AuxQuickStart.AuxOffButton.Enabled = False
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
        SettingsCamera.DigitalZoomOffRadio.Enabled = False
        SettingsCamera.DigitalZoomOnRadio.Enabled = False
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
        ' Only multi-alarm positions 1 to 8 are enabled; LearnMultiAlarmPos maps them to presets
        ' 31 to 38.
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
        SettingsAlarm.SetAlarmRelaysButton.Enabled = True
        SettingsAlarm.ReArm60Radio.Enabled = True
        SettingsAlarm.ReArm10Radio.Enabled = True
        SettingsAlarm.ReArm5Radio.Enabled = True
        SettingsAlarm.ReArm1Radio.Enabled = True
        SettingsAlarm.Relay2NormClosedRadio.Enabled = True
        SettingsAlarm.Relay2NormOpenRadio.Enabled = True
        SettingsAlarm.Relay1NormClosedRadio.Enabled = True
        SettingsAlarm.Relay1NormOpenRadio.Enabled = True
        SettingsAlarm.Relay2Alarms1to8Radio.Enabled = True
        SettingsAlarm.Relay2Alarms5to8Radio.Enabled = True
        SettingsAlarm.Relay1Alarms1to8Radio.Enabled = True
        SettingsAlarm.Relay1Alarms1to4Radio.Enabled = True
        SettingsControl.AutoHomeOffRadio.Enabled = True
        SettingsControl.HomeToTourRadio.Enabled = True
        SettingsControl.HomeToPatternRadio.Enabled = False
        SettingsControl.HomeToPresetRadio.Enabled = True
        SettingsControl.SetHomeTimeButton.Enabled = False
        SettingsControl.HomeSecondsText.Enabled = False
        SettingsControl.HomeMinutesText.Enabled = False
        DefaultLoader.GetMicSettings.Enabled = False
        DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
        DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
        DefaultLoader.SaveDefaultsButton.Enabled = True
        DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True
        SettingsControl.LearnHomePositionButton.Enabled = True
        SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
        SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True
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
        ' This line selects the auto test mode as checked, not just enabled.
        RotationAnalyser.TestModeAutoRadio.Checked = True
        RotationAnalyser.TestModeAutoRadio.Enabled = True
        RotationAnalyser.TestModeManualRadio.Enabled = True
        RotationAnalyser.RotationAnalyserStart.Enabled = True
        RotationAnalyser.RotationAnalyserStop.Enabled = True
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
        ' Comms test controls are disabled; TestMicComms, TestCamComms, TestAlarmComms and
        ' DetectMics have empty bodies here.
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
        ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = False
        ReMapPelcoAux.ReMapAuxSetButton.Enabled = False
        ReMapPelcoAux.ReMapAuxFunctionList.Enabled = False
        ReMapPelcoAux.ReMapAuxNumberList.Enabled = False
        BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
        BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
        BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
        BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
        BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
        BrushedMotorParams.BrushedParamsSetButton.Enabled = True
        BrushedMotorParams.BrushedParamsValueText.Enabled = True
        ' Every thermal control is disabled; each Thermal method in this class has an empty body.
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
        ' Turns back on the list-change events switched off at the start.
        Camset.EnableListChanges = True 'enable events that may cause list changes to update textboxes
    End Sub
    Public Sub GetMicStatus() Implements Control.GetMicStatus
    End Sub
    ''' <summary>
    ''' Auto home uses presets 50 (to a preset), 68 (to tour 1) and 51 (off). All are 64 or below,
    ''' so they go out as 149, 167 and 150.
    ''' </summary>
    Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
        LearnPreset(AUTOHOME_PRESET1_PRESET)
    End Sub
    Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
        LearnPreset(AUTOHOME_SEQUENCE_PRESET) 'learn preset 68 to turn auto home tour 1 on
    End Sub
    Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
    End Sub
    Public Sub AutoHomeOff() Implements Control.AutoHomeOff
        LearnPreset(AUTOHOME_OFF_PRESET)
    End Sub
    Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
    End Sub
    Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
    End Sub
    Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
    End Sub
    Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
        Dim CommandData As String = Nothing
        Return CommandData
    End Function
    ''' <summary>
    ''' Camera command preset n is recalled as GotoPreset(75 + n), which sends 74 + n; n = 1 recalls
    ''' preset 76 and sends 75.
    ''' </summary>
    Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
        GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1) 'call up sonyset presets
    End Sub
    ''' <summary>
    ''' Uses the same command prefix as GotoPreset with a fixed value in the preset place, and waits
    ''' for no reply.
    ''' </summary>
    Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
        'ON SCREEN MENU ON/OFF
        Data = "00219F0:0022A20"
        Send(Data)
    End Sub
    Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter
        'MENU ENTER
        Data = "00219F0:0022A30"
        Send(Data)
    End Sub
    ''' <summary>
    ''' The menu cursor and value keys reuse the iris and focus commands, so each also ticks the
    ''' manual iris or focus radio and waits for a 19-byte reply.
    ''' </summary>
    Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
        IrisOpen()
    End Sub
    Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
        IrisClose()
    End Sub
    Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
        FocusNear()
    End Sub
    Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
        FocusFar()
    End Sub
    Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
        Dim ZoneCount As Integer
        Return ZoneCount
    End Function
    Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
        Dim ZoneData As PrivacyZoneRecord = Nothing
        Return ZoneData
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
        LearnPreset(IR_ILLUMINATION_ON_PRESET)
    End Sub
    Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
        LearnPreset(IR_ILLUMINATION_OFF_PRESET)
    End Sub
    ''' <summary>
    ''' Each configuration sends two PrivacyCommand pairs, four frames in all, back to back. The
    ''' first pair has &amp;H50 as Byte1 and the second has &amp;H08; the configurations differ only
    ''' in their Byte2 values.
    ''' </summary>
    Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
        PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H01")))
        PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H07")))
    End Sub
    Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
        PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H03")))
        PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H07")))
    End Sub
    Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
        PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H02")))
        PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H06")))
    End Sub
    Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
        PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H03")))
        PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H07")))
    End Sub
    Public Sub EFlipOn() Implements Control.EFlipOn
    End Sub
    Public Sub EFlipOff() Implements Control.EFlipOff
    End Sub
    Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand
    End Sub
    Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
        'not implemented feature
    End Sub
    Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
        'not implemented feature
    End Sub
#End Region
End Class
End Module
