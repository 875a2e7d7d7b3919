' Drives a pan/tilt camera unit over a serial link, implementing the program's Control interface
' for this model and setting up the shared forms when the model is chosen. Each outgoing command
' is built as a four-byte payload in the Data field and passed to Send. Send reads the address
' from Camset.CurrentAddress, wraps the payload in start byte 0xA0, address and stop byte 0xAF,
' appends an XOR checksum and hands the frame to Transmit. Movement is stateful: the direction,
' zoom, focus and iris methods set flags that ManualControl folds into the command bytes, and
' those flags stay set until StopMic clears them. Most settings go out as set-preset frames
' carrying reserved preset numbers from the constants below. Incoming bytes arrive one at a time
' in ReceiveData, which assembles boot text and replies into Response for the display and for
' callers that read it.
Imports System.IO.Ports

Module Pelco_P_MIC_400_Module
    ''' <summary>
    ''' One instance carries all link and movement state for the selected model: the motion flags
    ''' read by ManualControl, the receive parser fields used by ReceiveData, and the scratch Data
    ''' string that every command method overwrites just before calling Send, so commands built on
    ''' the same instance share that one buffer.
    ''' </summary>
    Public Class Pelco_P_MIC_400
        Implements Control

        ' the usual global variables are defined like this >>

        Dim Data As String				' here for convienence more than anything, this variable holds the full data string to be passed to the router and sent to the multiplexer for manufacture into the appropraite comms protocol
        ''' <summary>
        ''' ManualControl declares a local Integer with this same name, so its bit arithmetic never
        ''' touches this String field.
        ''' </summary>
        Dim HexSpeed As String			' this variable is a legacy from Pelco P, and holds the hex value of 0-63 pan speed

        ' these variables are true or false and used to hold the state of control parameters for the camera, for example, that the lens control is on, and that I need to zoom out

        Dim FocusFarBit As Boolean		' if focus far = true, false = focus near
        Dim ZoomOn As Boolean			' if zoom is on or not = true or false
        ''' <summary>
        ''' Chooses between 64 (zoom out) and 32 (zoom in) in the second command byte, and only
        ''' while ZoomOn is True.
        ''' </summary>
        Dim ZoomOutBit As Boolean		' if zoom in or out = true or false
        Dim TiltOn As Boolean			' if tilt is on or off = true or false
        ''' <summary>
        ''' Chooses 16 (down) or 8 (up) in the second command byte when TiltOn is True; the
        ''' direction survives StopMic and is ignored until tilt is switched on again.
        ''' </summary>
        Dim TiltDown As Boolean			' if tilt up or down = true or false
        Dim PanOn As Boolean			' if pan is on or off = true or false
        ''' <summary>
        ''' Chooses 2 (right) or 4 (left) in the second command byte when PanOn is True.
        ''' </summary>
        Dim PanRight As Boolean			' if pan is left or right = true or false
        ''' <summary>
        ''' Consulted only when StopIris is False, where it picks 8 (close) over 4 (open) in the
        ''' first command byte.
        ''' </summary>
        Dim CloseIris As Boolean		' if open or close iris is on = true or false
        ''' <summary>
        ''' Starts True so the first frame ManualControl builds has no iris bits; IrisOpen and
        ''' IrisClose clear it for exactly one frame and their call to StopMic sets it back.
        ''' </summary>
        Dim StopIris As Boolean = True	' if open or close iris is on = true or false
        ''' <summary>
        ''' When True, exactly one of the focus bits, 1 for far or 2 for near, goes into the first
        ''' command byte.
        ''' </summary>
        Dim FocusOn As Boolean 			' if the manual lens control is on or not = true or false
        ''' <summary>
        ''' ReceiveData appends to it and empties it at every line feed (byte 10); WaitForResponse
        ''' empties it before polling its length, and GetTempHumidity and GetTimers read fixed
        ''' positions 5 to 9 from it, so its contents only mean something right after a reply has
        ''' been collected.
        ''' </summary>
        Dim Response As String			' this is a string that is used to receive data in and piece together the responses and commands
        ''' <summary>
        ''' Updated only on the fall-through path of ReceiveData, so the byte that opens a boot
        ''' message or a reply does not overwrite it; the test for a line feed followed by a new
        ''' message depends on this.
        ''' </summary>
        Dim PreviousByte As Byte		' this is used as a single byte temporary let's call it holding variable
        ''' <summary>
        ''' Holds one of the MessageType constants and is the state of the receive parser in
        ''' ReceiveData; it returns to MessageTypeNothing at each line feed.
        ''' </summary>
        Dim MessageType As Byte			' this variable holds data about what message type (Bootmessage or replay to command) we are currently getting
        ''' <summary>
        ''' ReceiveData sets it to 0 when a boot message opens, to 2 when a reply opens with two
        ''' bytes already stored, and adds one for each later boot byte, including unprintable ones
        ''' that are not stored.
        ''' </summary>
        Dim ReceiveCount As Integer		' this variable is used to hold the number of bytes "so far" that have been received ie: when the buffer is reset
        ''' <summary>
        ''' TestMicComms sets it to 9 at the start of each test run.
        ''' </summary>
        Dim ResponseLength As Integer	' the expected length of the incoming XON/XOFF response 
        ''' <summary>
        ''' ReceiveData resets it to False at every line feed.
        ''' </summary>
        Dim ResponseSaved As Boolean	' this is a flag used to set true when the correct length response has been saved
        ''' <summary>
        ''' Written by SetPotTestControl with the caller's value unchanged.
        ''' </summary>
        Dim PotTestControl As Integer	' used to control what bargraph is being updated when the pots are tested 0=not testing 1=test one 2=test tw 3=test both
        Dim CommsDirection As Byte		' used to determine if off the transmit or receive line
        Dim StartCommsSelection As Integer	' remembers which radio button was selected when the comms test started
        ''' <summary>
        ''' Set by CancelCommsTest and cleared at the start of TestMicComms; the test loop checks it
        ''' before each repetition.
        ''' </summary>
        Dim TestCancelled As Boolean	' cancels the comms test as required
        Dim XPos As Integer				' these store the position of the button click on the video image for when moving is clicked
        Dim Aux As Char					' stores the data to be sent to the two bytes of an AUX command
        ''' <summary>
        ''' Upper clamp in ScaleSpeed, so the pan and tilt speed bytes ManualControl sends stay
        ''' within 0 to 63, with 0 appearing only for an axis that is switched off.
        ''' </summary>
        Const MaxSpeed As Integer = 63	' this is the maximum pan an tilt speed for this protocol only
        ''' <summary>
        ''' Returned by MaxPreset for callers that bound preset numbers; GotoPreset and LearnPreset
        ''' do not check it, which is how the reserved numbers above 15 used for settings still go
        ''' out.
        ''' </summary>
        Const MaxPresetNo As Integer = 15	' this is the maximum preset number

        ''' <summary>
        ''' States of the ReceiveData parser: Nothing while waiting for a line feed to mark the next
        ''' message, Boot for text that starts with a carriage return straight after a line feed,
        ''' Reply for anything else after a line feed or a message that begins with byte 255.
        ''' </summary>
        Const MessageTypeNothing As Integer = 0	' Used to Decode message types for bootups, replies etc
        Const MessageTypeBoot As Integer = 1	' Used to Decode message types for bootups, replies etc
        Const MessageTypeReply As Integer = 2	' Used to Decode message types for bootups, replies etc

        ''' <summary>
        ''' LearnHomePosition stores the current position in this ordinary preset slot.
        ''' </summary>
        Const HOME_POSITION = 1

        ''' <summary>
        ''' From here on the constants are preset numbers that the methods below send as the fourth
        ''' payload byte of a set-preset frame through LearnPreset, or of a go-to frame through
        ''' GotoPreset; only the numeric value decides which frame goes out, so two names with the
        ''' same value send identical frames.
        ''' </summary>
        Const WASHWIPE_PRESET = 42
        Const AUTO_ALARM_GOTO_PRESET = 43
        ''' <summary>
        ''' Base for LearnMultiAlarmPos: alarm n is stored at preset 16 + n - 1, so alarms 1 to 8
        ''' take presets 16 to 23.
        ''' </summary>
        Const MULTI_ALARM_PRESET = 16
        Const FIND_END_STOPS = 45

        Const IR_ILLUMINATION_ON_PRESET = 178
        Const IR_ILLUMINATION_OFF_PRESET = 179

        Const CAM_SCI_38k4_PRESET = 182
        Const CAM_SCI_96_PRESET = 184
        Const CAM_SCI_19k2_PRESET = 183
        Const VISCA_38k4_PRESET = 185
        Const VISCA_19k2_PRESET = 186
        Const VISCA_96_PRESET = 187

        ''' <summary>
        ''' On and off share 30, so ImageFlipOn and ImageFlipOff send the identical frame; SetupForm
        ''' hides the off radio and labels the on radio Toggle to match.
        ''' </summary>
        Const PICTURE_FLIP_MIRROR_ON_PRESET = 30
        Const PICTURE_FLIP_MIRROR_OFF_PRESET = 30
        ''' <summary>
        ''' Both tilt reverse values are 29, so TiltReverseOn and TiltReverseOff send the same
        ''' frame, in line with the single Toggle radio SetupForm leaves visible.
        ''' </summary>
        Const TILT_REVERSE_ON_PRESET = 29
        Const TILT_REVERSE_OFF_PRESET = 29

        Const PHOTOCELL_IR_ON_PRESET = 32
        Const PHOTOCELL_IR_OFF_PRESET = 33
        ''' <summary>
        ''' Pan reverse, unlike tilt reverse and image flip, has separate on and off numbers, which
        ''' is why SetupForm keeps both pan reverse radios visible.
        ''' </summary>
        Const PAN_REVERSE_ON_PRESET = 80
        Const PAN_REVERSE_OFF_PRESET = 81
        Const AUTO_IR_ON_PRESET = 37
        Const AUTO_IR_OFF_PRESET = 38

        ''' <summary>
        ''' Sent by SSTopLeft and SSBottomRight; the two NDZ values below are sent the same way by
        ''' NDZTopLeft and NDZBottomRight.
        ''' </summary>
        Const SOFTLIMIT_TOP_LEFT_PRESET = 88
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = 89

        Const NONDWELL_TOP_LEFT_PRESET = 90
        Const NONDWELL_BOTTOM_RIGHT_PRESET = 91

        ''' <summary>
        ''' Sent one per call by SetAutoHomePreset, SetAutoHomeTour and AutoHomeOff respectively.
        ''' </summary>
        Const AUTOHOME_PRESET1_PRESET = 34
        Const AUTOHOME_SEQUENCE_PRESET = 35
        Const AUTOHOME_OFF_PRESET = 36

        Const MULTI_ALARM_ON_PRESET = 82
        Const MULTI_ALARM_OFF_PRESET = 83

        Const DIGITAL_ZOOM_DISABLE = 84
        Const DIGITAL_ZOOM_ENABLE = 85


        Const SET_TOUR1_PRESET = 50
        Const SET_TOUR6_PRESET = 55

        Const WASHWIPE_ON_PRESET = 78
        Const WASHWIPE_OFF_PRESET = 79

        ''' <summary>
        ''' Bounds of the privacy block; every PRIVACY_* value that follows lies between 61 and 75,
        ''' one per number.
        ''' </summary>
        Const PRIVACY_PRESET_START = 61
        Const PRIVACY_PRESET_END = 75

        Const PRIVACY_SET_WHOLE = 75
        Const PRIVACY_CLEAR_WHOLE = 74
        Const PRIVACY_UNCOVER_ALL = 73
        Const PRIVACY_REPLACE_ALL = 72
        Const PRIVACY_SHOW_STYLE = 71
        Const PRIVACY_HIDE_STYLE = 70
        Const PRIVACY_SET_STYLE = 69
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
        ''' Base for the camera-command go-to presets: CallSonySetPreset adds the caller's 1-based
        ''' number minus one, so number 1 goes out as 240.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 = 240
        Const CAMERA_COMMAND_PRESET10 = 250

        ''' <summary>
        ''' Value 255; besides naming a preset, ReceiveData compares incoming bytes against it to
        ''' recognise a reply that begins with 255 while no message is open.
        ''' </summary>
        Const RESET_PRESETS_PRESET = 255

        Const SEQUENCE_RECORD_PRESET = 48
        Const SEQUENCE_RECORD_STOP_PRESET = 49

        ''' <summary>
        ''' Shares 43 with AUTO_ALARM_GOTO_PRESET, the number SetAutoHomeTime and LearnAlarmPos both
        ''' send.
        ''' </summary>
        Const AUTOHOME_5M_PRESET = 43

        Const PTZ_SCALE_ON_PRESET = 86
        Const PTZ_SCALE_OFF_PRESET = 87

        ''' <summary>
        ''' ReMapAux sends it twice, then the aux number and the function as two more set-preset
        ''' frames.
        ''' </summary>
        Const REMAP_AN_AUX = 31

        ''' <summary>
        ''' ChangeAddress sends it twice before the new address, which goes out as the preset byte
        ''' of a third set-preset frame.
        ''' </summary>
        Const ADDRESS_CHANGE_PRESET = 60

        ''' <summary>
        ''' Used only by SetMicComms, which matches the exact strings 2400, 4800 and 9600 to pick
        ''' one of these.
        ''' </summary>
        Const BAUD_2400 = 28
        Const BAUD_4800 = 41
        Const BAUD_9600 = 40

        ''' <summary>
        ''' Single-bit masks for one settings byte, 0x01 to 0x80; the group starting at
        ''' GET_MIC_SETTINGS_MULTI_ALARM reuses the same bit values for a second byte and
        ''' HOME_TO_PRESET is bit 0x01 of a third, so a mask only has meaning together with the byte
        ''' it is applied to.
        ''' </summary>
        Const GET_MIC_SETTINGS_AUTO_IRIS = &H1
        Const GET_MIC_SETTINGS_AUTO_FOCUS = &H2
        Const GET_MIC_SETTINGS_PTZ_SCALE = &H4
        Const GET_MIC_SETTINGS_PAN_REVERSE = &H8
        Const GET_MIC_SETTINGS_TILT_REVERSE = &H10
        Const GET_MIC_SETTINGS_IMAGE_FLIP = &H20
        Const GET_MIC_SETTINGS_WASHWIPE = &H40
        Const GET_MIC_SETTINGS_AUTO_ALARM = &H80

        Const GET_MIC_SETTINGS_MULTI_ALARM = &H1
        Const GET_MIC_SETTINGS_PHOTOCELL = &H2
        Const GET_MIC_SETTINGS_CAMERA_PWR_ON = &H4
        Const GET_MIC_SETTINGS_DIGITAL_ZOOM = &H8
        Const GET_MIC_SETTINGS_AUTOFLIP = &H10
        Const GET_MIC_SETTINGS_AUTO_IR = &H20
        Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = &H40
        Const GET_MIC_SETTINGS_AUTOHOME = &H80

        Const GET_MIC_SETTINGS_HOME_TO_PRESET = &H1


        ''' <summary>
        ''' Holds the speed passed to Left or Right as given, a percentage; ScaleSpeed converts it
        ''' to the 1 to 63 range only when ManualControl builds a frame.
        ''' </summary>
        Dim PanSpeed As Integer		' this varibles is used to hold the ASCII value of pan speed
        ''' <summary>
        ''' Same for Up and Down: the raw value is kept and scaled at build time, so it is reused by
        ''' every later ManualControl call while tilt stays on.
        ''' </summary>
        Dim TiltSpeed As Integer	' this varibles is used to hold the ASCII value of tilt speed

        ''' <summary>
        ''' Sets CommsDirection to 2 at creation; no other code in this class changes it.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' INITIALISE THE COMMS DIRECTION
            CommsDirection = 2
        End Sub

        ''' <summary>
        ''' Stores the current position as preset HOME_POSITION (1) with an ordinary set-preset
        ''' frame.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition

            LearnPreset(HOME_POSITION)

        End Sub
        Function GetPosition() As MICPosition Implements Control.GetPosition

        End Function


        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition


        End Sub

        ''' <summary>
        ''' Sends payload 0, the character w (0x77), then the two given bytes. Every Thermal method
        ''' below calls it twice in a row, the first frame carrying a function code and the second
        ''' its value, so the pair must go out in that order. SetAlarmRelays builds the same w
        ''' payload directly.
        ''' </summary>
        Public Sub ThermalCommand(ByVal CommandByte1 As Byte, ByVal CommandByte2 As Byte)

            Data = Chr(0) + "w" + Chr(CommandByte1) + Chr(CommandByte2)
            Send(Data)

        End Sub

        Public Sub PotTest() Implements Control.PotTest


        End Sub

        ''' <summary>
        ''' Handles one received byte per call. A line feed (10) closes the current message: a boot
        ''' message may yield the address printed after the text ID is: and is appended to the boot
        ''' text box, and in every case Response, ResponseSaved and MessageType are reset. The byte
        ''' after a line feed decides the next message: a carriage return (13) opens a boot message,
        ''' anything else opens a reply that keeps the line feed as its first byte.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

            Dim Address As Integer = 0
            Dim TempAddress As String = ""
            ' Logging comes before any parsing, so the monitor shows every byte, including line
            ' feeds and the unprintable boot bytes that are later dropped.
            Communications.Receive(CharToHex(Receive))

            ' Checked before the type tests below so that a line feed always ends the current
            ' message first; those tests then see MessageType as Nothing while PreviousByte still
            ' holds the byte before the line feed.
            If Receive = 10 Then ' end of a  response
                If MessageType = MessageTypeBoot Then
                    ' InStr is 1-based and returns 0 when the marker is absent, so a boot line
                    ' without ID is: leaves the address box as it was.
                    Address = InStr(Response, "ID is:")
                    If Address > 0 Then
                        Dim Counter As Integer
                        ' The marker ID is: is six characters long, filling Address to Address +
                        ' 5, so Address + 5 + Counter reads the three characters right after the
                        ' colon. For a line containing ID is: 12 those are a space, 1 and 2; only
                        ' digits are kept, giving 12.
                        For Counter = 1 To 3
                            If Mid(Response, Address + 5 + Counter, 1) Like "[0-9]" Then
                                TempAddress = TempAddress + Mid(Response, Address + 5 + Counter, 1)
                            End If
                        Next Counter
                        ' The boot box is emptied only when the marker was found, so the line
                        ' carrying the address starts the box afresh and earlier boot lines are
                        ' dropped.
                        Camset.BootMessage.Text = ""
                        ' Send reads CurrentAddress for every outgoing frame, so a boot line with
                        ' an address retargets all later commands; if no digit follows the marker
                        ' this writes an empty string and Send then returns without transmitting.
                        Camset.CurrentAddress.Text = TempAddress
                    End If
                    ' Response holds only printable characters at this point, since boot bytes
                    ' outside 0x20 to 127 were never stored.
                    Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbCrLf        ' Add the new text to the live text, ready for the user to decipher
                End If
                ' Reset for both message types, so a reply byte equal to 10 also ends the reply,
                ' and a reply is gone once its line feed arrives unless something read it before.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If

            ' Only a byte directly after a line feed can open a message. Two line feeds in a row
            ' open a reply holding both bytes; the sequence 10, 13 opens a boot message without
            ' storing the 13; the sequence 10, 65 opens a reply stored as 10 and 65.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then
                If Receive = 13 Then     ' so long as it is the first character after Corresponding to carriage return for the delay to the next line for the boot message
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                Else
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) + Chr(Receive)
                    ReceiveCount = 2
                End If
            ElseIf MessageType = MessageTypeNothing And Receive = RESET_PRESETS_PRESET Then
                MessageType = MessageTypeReply
                ' The 255 is kept as the first byte of the reply. This branch is reached only while
                ' no message is open.
                Response = Chr(Receive)
            Else
                If MessageType = MessageTypeBoot Then
                    If Receive >= &H20 And Receive <= 127 Then                  ' This is to prevent extended bytes from getting in on the act
                        Response = Response + Chr(Receive)
                    End If
                    ' Counts every boot byte, stored or not, so ReceiveCount can run ahead of the
                    ' length of Response.
                    ReceiveCount = ReceiveCount + 1
                End If

                If MessageType = MessageTypeReply Then
                    ' Reply bytes are stored raw with no range filter, since replies carry binary
                    ' values such as the 16-bit readings GetTempHumidity decodes.
                    Response = Response + Chr(Receive)

                End If

                ' Recording the byte here, after it has been classified, is what lets the next
                ' call tell whether this byte was a line feed.
                PreviousByte = Receive
            End If

        End Sub

        ''' <summary>
        ''' Polls until Response holds the requested number of bytes or WaitmS milliseconds have
        ''' passed. Response is cleared first, so only bytes that arrive during the wait count. The
        ''' loop never reads the port itself: Application.DoEvents lets queued events run, and
        ''' Response grows only through code such as ReceiveData running meanwhile. Success needs an
        ''' exact length match, after which the received bytes are listed in hex in
        ''' ReceiveStatusLabel.
        ''' </summary>
        Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean

            Dim Counter As Integer
            Dim StartTime As Double


            ' With the two-wire option checked the method skips Response entirely and only pauses
            ' for about 50 ms.
            If CamsetSettings.TwoWire.Checked = False Then
                Response = ""
                StartTime = DateAndTime.Timer
                ' DateAndTime.Timer counts seconds since midnight, so adding 86400 and taking Mod
                ' 86400 keeps elapsed time correct across midnight: started at 86399.9 and read at
                ' 0.1 it gives 0.2 seconds instead of a negative value. WaitmS / 1000 converts the
                ' limit to seconds, so 500 becomes 0.5.
                Do While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < WaitmS / 1000
                    Application.DoEvents()
                Loop
                ' An exact match is required, so if more bytes than requested arrived before this
                ' check the result is False even though the loop ended.
                If Len(Response) = NumberOfBytes Then
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For Counter = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, Counter, 1))) + ","
                    Next Counter
                    Return True
                Else
                    Return False
                End If
            Else
                StartTime = DateAndTime.Timer
                ' Same midnight-safe elapsed time as above, with a fixed limit of 0.05 seconds.
                Do While ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < 0.05
                    Application.DoEvents()
                Loop
            End If

        End Function

        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

            PotTestControl = Control

        End Sub
        Function MaxPreset() As Integer Implements Control.MaxPreset

            MaxPreset = MaxPresetNo

        End Function

        ''' <summary>
        ''' Builds the go-to-preset payload 0, 7, 0, preset. At address 1 with preset 1, Send frames
        ''' it as A0 00 00 07 00 01 AF with checksum 09, the XOR of those seven bytes. No range
        ''' check is made here, so reserved numbers such as 240 pass straight through.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

            Data = Chr(0) + Chr(7) + Chr(0) + Chr(Preset)


            ' send the data string to the router and on to the hardware
            Send(Data)

        End Sub

        ''' <summary>
        ''' Builds the set-preset payload 0, 3, 0, preset. Most configuration methods in this class
        ''' reuse it with reserved numbers; PanReverseOn, for example, sends preset 80, which at
        ''' address 1 frames as A0 00 00 03 00 50 AF with checksum 5C.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset


            ' this is a standard pelco P program learn preset function
            Data = Chr(0) + Chr(3) + Chr(0) + Chr(Preset)

            ' send the data string to the router and on to the hardware
            Send(Data)

        End Sub

        ''' <summary>
        ''' Payload 0, 9, 0, n. The auxiliary numbers used in this class are 1 focus, 2 digital
        ''' zoom, 3 iris, 4 IR, 5 wiper, 6 washer and 7 on-screen data, as the callers below show.
        ''' </summary>
        Public Sub TurnOnAux(ByVal AuxNumber As Byte)

            Data = Chr(0) + Chr(9) + Chr(0) + Chr(AuxNumber)
            Send(Data)

        End Sub

        ''' <summary>
        ''' Payload 0, 0x0B, 0, n, the off counterpart of TurnOnAux for the same auxiliary numbers.
        ''' </summary>
        Public Sub TurnOffAux(ByVal AuxNumber As Byte)

            Data = Chr(0) + Chr(&HB) + Chr(0) + Chr(AuxNumber)
            Send(Data)

        End Sub

        ''' <summary>
        ''' Maps a percentage to the 1 to 63 speed byte. 0.63 * SpeedPercent is a Double that is
        ''' rounded to the nearest integer, halves to even, when assigned to the Integer result: 50
        ''' gives 31.5 and becomes 32, 100 gives 63, and 1 gives 0.63 which rounds to 1. Zero or
        ''' negative input is raised to 1, and anything whose product exceeds 63, such as 101 or
        ''' 200, is capped at 63.
        ''' </summary>
        Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            ' scale the pan speed from percentage value to a value between 1 and 63

            ScaleSpeed = 0.63 * SpeedPercent
            If ScaleSpeed < 1 Then ScaleSpeed = 1
            If ScaleSpeed > MaxSpeed Then ScaleSpeed = MaxSpeed

        End Function
        ''' <summary>
        ''' Frames and transmits a payload. The address is read from Camset.CurrentAddress on every
        ''' call, so editing that box retargets all later commands. A value below 1, including an
        ''' empty or non-numeric box, makes Send return at once without transmitting, leaving the
        ''' default False result. The wire address is one less than the displayed one: box value 12
        ''' goes out as byte 11.
        ''' </summary>
        Public Function Send(ByVal Data As String) As Boolean

            Dim CameraAddress As String
            Dim Counter As Integer
            Dim Checksum As Integer
            ' Val stops at the first non-numeric character, so text 12abc gives 12; the number is
            ' held as the string 12 and converted back to a number for the comparison and the
            ' subtraction below.
            CameraAddress = Val(Camset.CurrentAddress.Text)
            If Val(CameraAddress) < 1 Then Exit Function

            ' Frame layout: start byte 160 (0xA0), address minus one, the payload, stop byte 175
            ' (0xAF), then the checksum added below, eight bytes for a four-byte payload.
            ' SendDirectCommand passes whatever number of bytes the user typed, so its frames can
            ' have other lengths.
            Data = Chr(160) & Chr(CameraAddress - 1) & Data & Chr(175)

            Checksum = 0

            ' The XOR covers every byte including start and stop; A0 00 00 07 00 01 AF folds to
            ' 09.
            For Counter = 1 To Len(Data)
                Checksum = Checksum Xor Asc(Mid(Data, Counter, 1))      ' using a bit wise XOR to create the checksum value in Pelco P
            Next Counter

            Data = Data + Chr(Checksum)
            Transmit(Data)
        End Function

        ''' <summary>
        ''' Rebuilds the whole movement payload from the current flags on every call, so each frame
        ''' carries the complete state rather than a change. Byte 1: auto pan 32 when AutoPanCheck
        ''' is ticked, iris open 4 or close 8 unless StopIris is set, focus far 1 or near 2 when
        ''' FocusOn. Byte 2: zoom out 64 or in 32, tilt down 16 or up 8, pan left 4 or right 2.
        ''' Bytes 3 and 4: the scaled pan and tilt speeds, or 0 for an axis that is off.
        ''' </summary>
        Public Sub ManualControl()

            ' this function builds the three byte data string 
            Dim HexSpeed As Integer

            ' build the first byte that covers auto pan lens commands

            ' if auto pan is selected, turn on the auto pan bit
            If AuxQuickStart.AutoPanCheck.Checked = True Then
                ' The auto pan bit depends on the checkbox alone, so it is resent with every
                ' movement frame, the StopMic frame included, for as long as the box stays ticked.
                HexSpeed = HexSpeed + 32
            End If

            ' add the lens control bits
            If StopIris = False Then
                If CloseIris = True Then
                    HexSpeed = HexSpeed + 8			  ' turn on close iris
                Else
                    HexSpeed = HexSpeed + 4			  ' turn on open iris
                End If
            End If

            If FocusOn = True Then
                If FocusFarBit = True Then
                    HexSpeed = HexSpeed + 1          ' turn on focus far
                Else
                    HexSpeed = HexSpeed + 2		  ' turn on focus near
                End If
            End If
            ' Chr turns the summed bits into one character; focus far with auto pan ticked gives
            ' 32 + 1 = 33.
            Data = Chr(HexSpeed)

            ' The same local accumulates each byte in turn, so it must be zeroed between bytes or
            ' the previous byte's bits would leak into the next.
            HexSpeed = 0

            ' now build up the zoom, tilt and pan control bits
            If ZoomOn = True Then
                If ZoomOutBit = True Then
                    HexSpeed = HexSpeed + 64			' turn on zoom out
                Else
                    HexSpeed = HexSpeed + 32			' turn on zoom in
                End If
            End If

            ' Flags accumulate across calls until StopMic: after Up(50) and then Right(100), this
            ' byte is 8 + 2 = 10 and the speed bytes are 63 for pan and 32 for tilt.
            If TiltOn = True Then
                If TiltDown = True Then
                    HexSpeed = HexSpeed + 16			' turn on tilt down
                Else
                    HexSpeed = HexSpeed + 8			' tilt up
                End If
            End If

            If PanOn = True Then
                If PanRight = True Then
                    ' turn on pan right control
                    HexSpeed = HexSpeed + 2
                Else
                    HexSpeed = HexSpeed + 4		' pan left
                End If
            End If
            Data = Data + Chr(HexSpeed)           ' add the byte to the data string
            HexSpeed = 0

            ' add the pan data byte
            If PanOn = True Then HexSpeed = ScaleSpeed(PanSpeed)   ' do not send a pan speed unless pan left or right is turned on
            ' Right(50) alone, with auto pan unticked, yields the payload 0, 2, 32, 0.
            Data = Data + Chr(HexSpeed)
            HexSpeed = 0

            ' add the tilt data byte, this bit is the same as the pan byte except substitute tilt for pan in the function
            If TiltOn = True Then HexSpeed = ScaleSpeed(TiltSpeed)
            Data = Data + Chr(HexSpeed)

            ' send the data string to the router which in turn send it to the MIC model being used
            Send(Data)

        End Sub

        ''' <summary>
        ''' Sets tilt on and upward, stores the speed and resends the full state; pan, zoom, focus
        ''' and the other flags keep whatever they were, so tilt is added to any movement already
        ''' set.
        ''' </summary>
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up

            TiltOn = True		 ' set the tilt
            TiltDown = False
            TiltSpeed = Speed       ' tilt speed equal to current tilt speed value from the speed track bar
            ManualControl()         ' build and send the data string

        End Sub

        ''' <summary>
        ''' Same as Up with TiltDown set, so bit 16 replaces bit 8 in the second byte.
        ''' </summary>
        Public Sub Down(ByVal Speed As Integer) Implements Control.Down

            TiltOn = True        ' tilt down
            TiltDown = True
            TiltSpeed = Speed
            ManualControl()

        End Sub

        ''' <summary>
        ''' Pan counterpart of Up: bit 4 in the second byte, with the scaled speed in the third
        ''' byte; Right uses bit 2 instead.
        ''' </summary>
        Public Sub Left(ByVal Speed As Integer) Implements Control.Left
            PanOn = True         ' pan left
            PanRight = False
            PanSpeed = Speed
            ManualControl()


        End Sub

        Public Sub Right(ByVal Speed As Integer) Implements Control.Right
            PanOn = True        ' pan right
            PanRight = True
            PanSpeed = Speed
            ManualControl()

        End Sub

        ''' <summary>
        ''' Clears every on flag and sets StopIris, then resends, so the frame has no movement,
        ''' zoom, focus or iris bits and both speed bytes are 0. Direction flags such as PanRight
        ''' and ZoomOutBit keep their values but have no effect until the matching on flag is set
        ''' again. Only the auto pan bit can remain, from the checkbox.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic

            PanOn = False          ' stop lens controls
            TiltOn = False
            ZoomOn = False
            StopIris = True        ' to stop the iris, mis use the close iris control and make sure the open iris control is off as well
            ' both controls need to be off to stop the iris
            FocusOn = False
            ManualControl()

        End Sub

        ''' <summary>
        ''' Sets zoom on with bit 32; like the pan and tilt methods it leaves the other movement
        ''' flags as they are until StopMic.
        ''' </summary>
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

        ''' <summary>
        ''' Sets focus near, bit 2 in the first byte; FocusFar sets bit 1 instead.
        ''' </summary>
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
        ''' Sends one frame with the open iris bit and then straight away the StopMic frame, so each
        ''' call is a single pulse. Because StopMic clears every flag, calling this while pan, tilt,
        ''' zoom or focus is set also stops those.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen

            StopIris = False
            CloseIris = False
            ManualControl()
            StopMic()         ' when the Iris open or close button is released, ensure that the open control is off

        End Sub

        ''' <summary>
        ''' Same pulse as IrisOpen with CloseIris set, so bit 8 replaces bit 4 in the first frame.
        ''' </summary>
        Public Sub IrisClose() Implements Control.IrisClose

            StopIris = False
            CloseIris = True
            ManualControl()
            StopMic()

        End Sub

        ''' <summary>
        ''' Automatic iris is auxiliary 3 switched on; ManualIris switches the same auxiliary off.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            TurnOnAux(3)
        End Sub

        Public Sub ManualIris() Implements Control.ManualIris
            TurnOffAux(3)
        End Sub

        ''' <summary>
        ''' Auxiliary 1 on selects automatic focus, and off, in ManualFocus, selects manual.
        ''' </summary>
        Public Sub AutoFocus() Implements Control.AutoFocus
            TurnOnAux(1)
        End Sub

        Public Sub ManualFocus() Implements Control.ManualFocus
            TurnOffAux(1)
        End Sub

        ''' <summary>
        ''' Follows the current state of WiperCheck, so the same call turns the auxiliary on or off;
        ''' Washer, IR and DigitalZoom below work the same way with auxiliaries 6, 4 and 2.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper

            If AuxQuickStart.WiperCheck.Checked = True Then
                TurnOnAux(5)
            Else
                TurnOffAux(5)
            End If

        End Sub

        ''' <summary>
        ''' Unlike the checkbox methods around it, this sends set-preset frames with reserved
        ''' numbers 86 (on) or 87 (off) instead of auxiliary commands.
        ''' </summary>
        Public Sub PTZScale() Implements Control.PTZScale

            ' there are separate commands to control the pan/tilt zoom control for zoom motors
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
        ''' Resends the movement frame only; the auto pan bit comes from AutoPanCheck inside
        ''' ManualControl, so the checkbox must already hold the wanted state, and any other
        ''' movement flags still set go out with it.
        ''' </summary>
        Public Sub AutoPan() Implements Control.AutoPan

            ' the function is set from the auxilliary baord, so in order to turn on the function the first time, that has to be done from quick start

            ManualControl()			 ' control is the same as manual control of course


        End Sub

        ''' <summary>
        ''' PanReverseOn and PanReverseOff send 80 and 81; the reverse, flip, wash wipe, alarm,
        ''' digital zoom, lowlight, photocell and auto IR pairs that follow each send one set-preset
        ''' frame with their number from the constants.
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

        ''' <summary>
        ''' This pair switches digital zoom with reserved presets 85 and 84, whereas DigitalZoom
        ''' above switches auxiliary 2 from the checkbox, so the two paths send different frames.
        ''' </summary>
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
        ''' Requests six readings in turn with payload 0, y (0x79), index, 0 for indexes 0 to 5.
        ''' When Send reports True, the reading is the big-endian 16-bit value in Response positions
        ''' 5 and 6, in tenths. Temperatures also have 40 taken off: raw 0x01F4 is 500, shown as
        ''' 10.0. Humidities are tenths only: raw 600 shows as 60.0.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim Counter As Byte
            Dim RealValue As Integer

            For Counter = 0 To 5

                Data = Chr(0) + "y" + Chr(Counter) + Chr(0)
                If Send(Data) Then	' send the data and process the response if correct
                    ' Mid is 1-based, and a reply collected by ReceiveData starts with the byte
                    ' that opened it, a line feed or 255, so position 5 is the fifth byte counting
                    ' that opener.
                    RealValue = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))

                    Select Case Counter
                        Case 0	' current temperature
                            TemperatureTimers.CurrentTempLabel.Text = Format(RealValue / 10 - 40, "0.0")
                        Case 1 	' Max temperature
                            TemperatureTimers.MaxTempLabel.Text = Format(RealValue / 10 - 40, "0.0")
                        Case 2	' minimum temperature
                            TemperatureTimers.MinTempLabel.Text = Format(RealValue / 10 - 40, "0.0")
                        Case 3 	' Current Humidity
                            TemperatureTimers.CurrentHumidityLabel.Text = Format(RealValue / 10, "0.0")
                        Case 4	' Max humidity
                            TemperatureTimers.MaxHumidityLabel.Text = Format(RealValue / 10, "0.0")
                        Case 5	' min humidity
                            TemperatureTimers.MinHumidityLabel.Text = Format(RealValue / 10, "0.0")
                    End Select
                End If
            Next Counter

        End Sub

        ''' <summary>
        ''' Reads seven counters, indexes 7 to 13, with the same y request. Positions 5 and 6 form a
        ''' 16-bit day count that is split into weeks and remaining days, and positions 7, 8 and 9
        ''' go to the H, M and S boxes of the same row. Each Case only picks which row of
        ''' TemperatureTimers labels receives the values.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim Counter As Byte
            Dim RealValue As Integer
            Dim Days As Integer
            Dim Hours As Integer, Minutes As Integer, Seconds As Integer

            For Counter = 7 To 13

                Data = Chr(0) + "y" + Chr(Counter) + Chr(0)
                If Send(Data) Then	' send the data and process the response if correct
                    RealValue = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    ' Days, Hours and Minutes hold positions 7, 8 and 9, which the cases below
                    ' write to the H, M and S boxes respectively.
                    Days = Asc(Mid(Response, 7, 1))
                    Hours = Asc(Mid(Response, 8, 1))
                    Minutes = Asc(Mid(Response, 9, 1))

                    Select Case Counter
                        Case 7 ' since built
                            ' Integer division and Mod by 7 split the count: 16 gives 2 weeks and
                            ' 2 days, each padded to two digits by the 0# format as 02.
                            TemperatureTimers.SinceBuiltW.Text = Format(RealValue \ 7, "0#")                  ' Add the new text to the live text, ready for the user to decipher
                            TemperatureTimers.SinceBuiltD.Text = Format(RealValue Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Days, "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Hours, "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Minutes, "0#")
                        Case 8 ' on tour
                            TemperatureTimers.OnTourW.Text = Format(RealValue \ 7, "0#")        ' Add the new text to the live text, ready for the user to decipher
                            TemperatureTimers.OnTourD.Text = Format(RealValue Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(Days, "0#")
                            TemperatureTimers.OnTourM.Text = Format(Hours, "0#")
                            TemperatureTimers.OnTourS.Text = Format(Minutes, "0#")
                        Case 9 ' panning
                            TemperatureTimers.PanningW.Text = Format(RealValue \ 7, "0#")                     ' Add the new text to the live text, ready for the user to decipher
                            TemperatureTimers.PanningD.Text = Format(RealValue Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(Days, "0#")
                            TemperatureTimers.PanningM.Text = Format(Hours, "0#")
                            TemperatureTimers.PanningS.Text = Format(Minutes, "0#")
                        Case 10 ' tilting
                            TemperatureTimers.TiltingW.Text = Format(RealValue \ 7, "0#")             ' Add the new text to the live text, ready for the user to decipher
                            TemperatureTimers.TiltingD.Text = Format(RealValue Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(Days, "0#")
                            TemperatureTimers.TiltingM.Text = Format(Hours, "0#")
                            TemperatureTimers.TiltingS.Text = Format(Minutes, "0#")
                        Case 11 ' stationary
                            TemperatureTimers.StationaryW.Text = Format(RealValue \ 7, "0#")                  ' Add the new text to the live text, ready for the user to decipher
                            TemperatureTimers.StationaryD.Text = Format(RealValue Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(Days, "0#")
                            TemperatureTimers.StationaryM.Text = Format(Hours, "0#")
                            TemperatureTimers.StationaryS.Text = Format(Minutes, "0#")
                        Case 12 ' wash wipe
                            TemperatureTimers.WipingW.Text = Format(RealValue \ 7, "0#")              ' Add the new text to the live text, ready for the user to decipher
                            TemperatureTimers.WipingD.Text = Format(RealValue Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(Days, "0#")
                            TemperatureTimers.WipingM.Text = Format(Hours, "0#")
                            TemperatureTimers.WipingS.Text = Format(Minutes, "0#")
                        Case 13 ' IR                                                                     ' Add the new text to the live text, ready for the user to decipher
                            TemperatureTimers.IRW.Text = Format(RealValue \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(RealValue Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(Days, "0#")
                            TemperatureTimers.IRM.Text = Format(Hours, "0#")
                            TemperatureTimers.IRS.Text = Format(Minutes, "0#")
                    End Select
                End If
            Next Counter

        End Sub

        ''' <summary>
        ''' Sends the y request with index 6, the one value between the reading indexes 0 to 5 and
        ''' the timer indexes 7 to 13; no reply is read.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics

            Data = Chr(0) + "y" + Chr(&H6) + Chr(0)
            Send(Data)

        End Sub

        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

        End Sub

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub

        ''' <summary>
        ''' Alarm numbers are 1-based: alarm 1 learns preset 16 and alarm 8 preset 23, while AlarmNo
        ''' 0 gives preset 15.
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

        ''' <summary>
        ''' Stores the alarm go-to position as preset 43, the same number SetAutoHomeTime sends.
        ''' </summary>
        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos

            LearnPreset(AUTO_ALARM_GOTO_PRESET)

        End Sub

        Public Sub FindEndStops() Implements Control.FindEndStops

            LearnPreset(FIND_END_STOPS)

        End Sub

        Public Sub ShowBootMessage() Implements Control.ShowBootMessage

        End Sub

        ''' <summary>
        ''' Uses the same w payload as ThermalCommand, with the relay byte third and 0 fourth; the
        ''' relay byte is passed through as given.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

            Data = Chr(0) + "w" + Chr(RelayData) + Chr(0)
            Send(Data)

        End Sub

        Public Sub RecalibrateNow() Implements Control.RecalibrateNow

        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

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
        ''' The privacy methods that follow each send one set-preset frame with a number from 61 to
        ''' 75: masks on 72, masks off 73, crosshair show 66 and hide 65, whole screen set 75 and
        ''' clear 74, and so on as the constants name them.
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
        ''' Payload 0, 0x7F, then the two caller bytes; the PrivacyConfiguration methods send two of
        ''' these in a row, a 0x50 frame followed by a 0x08 frame.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

            Data = Chr(0) + Chr(&H7F) + Chr(Byte1) + Chr(Byte2)
            Send(Data)

        End Sub

        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

        End Sub

        Public Sub ToggleCaptions() Implements Control.ToggleCaptions

        End Sub

        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

        End Sub

        ''' <summary>
        ''' On-screen data is auxiliary 7, switched on here and off in OnScreenDataOff.
        ''' </summary>
        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

            TurnOnAux(7)

        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

            TurnOffAux(7)
        End Sub

        Public Sub DisplayMenu() Implements Control.DisplayMenu

        End Sub

        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis

        End Sub

        ''' <summary>
        ''' Sends Reps all-zero payloads, one per repetition, and sorts each outcome by the value
        ''' Send returns and by whether Response holds anything afterwards: True is a pass, False
        ''' with a non-empty Response a fail, False with an empty Response a time out. Response is
        ''' read as it stands after Send; this method does not clear it between repetitions. The
        ''' results box is rewritten after every repetition, so it shows running totals.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms


            ' this is a function that looks for human comprehensible results to a test that is conducted
            ' ie: counts the number of successes and failures in the given number of attempts

            Dim Fails As Integer
            Dim Counter As Integer
            Dim TimeOut As Integer
            Dim Passes As Integer

            Fails = 0
            TimeOut = 0
            Passes = 0
            ResponseLength = 9

            TestCancelled = False				' reset the cancel test flag

            For Counter = 1 To Reps

                ' Once CancelCommsTest has set the flag, the loop still runs up to Reps but sends
                ' nothing more and leaves the totals as they were.
                If TestCancelled = False Then
                    ' These are the same bytes as a StopMic frame with AutoPanCheck unticked; at
                    ' address 1 the frame is A0 00 00 00 00 00 AF with checksum 0F.
                    Data = Chr(0) + Chr(0) + Chr(0) + Chr(0)
                    If Send(Data) Then 
                        Passes = Passes + 1
                    ElseIf Len(Response) <> 0 Then
                        Fails = Fails + 1
                    Else
                        TimeOut = TimeOut + 1
                    End If
                    ' Assigning Text clears earlier output, then the three AppendText calls add
                    ' the totals on the following lines.
                    CommsTesting.CommsTestResultsText.Text = "Test :: " + Format(Counter) + vbCrLf
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " + Format(Passes) + vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " + Format(Fails) + vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " + Format(TimeOut))

                End If
            Next Counter

        End Sub
		
        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms


        End Sub

        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms


        End Sub
		
        ''' <summary>
        ''' Only sets the flag; it takes effect when TestMicComms next checks it at the top of a
        ''' repetition.
        ''' </summary>
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest

            TestCancelled = True

        End Sub

        Public Sub DetectMics() Implements Control.DetectMics

        End Sub

        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

        End Sub

        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

        End Sub

        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

        End Sub

        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

        End Sub

        ''' <summary>
        ''' Payload 0, # (0x23), 0, 0; TourNumber does not enter the frame, so every call sends the
        ''' same bytes.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

            Data = Chr(0) + "#" + Chr(0) + Chr(0)
            Send(Data)

        End Sub

        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        End Sub

        ''' <summary>
        ''' Recording is bracketed by set-preset 48 here and 49 in StopRecordPattern; TourNumber is
        ''' not used in either frame.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern

            LearnPreset(SEQUENCE_RECORD_PRESET)

        End Sub

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

            LearnPreset(SEQUENCE_RECORD_STOP_PRESET)

        End Sub

        ''' <summary>
        ''' Of the four arguments only PresetNumber reaches the wire, as a go-to-preset frame.
        ''' </summary>
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

            ' there is no speed control in Pelco P

            GotoPreset(PresetNumber)

        End Sub

        ''' <summary>
        ''' Sends the address change as three set-preset frames: 60, 60 again, then the new address
        ''' as the preset number. All three go to the address currently in Camset.CurrentAddress,
        ''' because Send reads it and this method does not change it. Returns False only when the
        ''' user cancels the zero-address prompt; otherwise it returns True once the frames are
        ''' handed to Send, whatever Send reports.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

            ' This local MsgBoxResult hides the class field Response inside this method, so the
            ' receive buffer is not touched here.
            Dim Response As MsgBoxResult

            ChangeAddress = False

            If NewAddress = 0 Then
                Response = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Response = MsgBoxResult.Cancel Then Exit Function
            End If

            ' Only 0 and values above 254 get special handling; 300, for example, is replaced by 1
            ' both in the frame and in the NewAddress box before anything is sent.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If

            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(NewAddress)

            ChangeAddress = True

        End Function


        Public Sub ResetMic() Implements Control.ResetMic

        End Sub

        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

        End Sub

        ''' <summary>
        ''' Compares BaudRate with the exact strings 2400, 4800 and 9600 and sends the matching
        ''' reserved preset (28, 41 or 40); any other string sends nothing, and Protocol does not
        ''' enter any frame. The local port is not reconfigured here; SetupForm is where
        ''' Camset.SetupCommPort is called.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

            If BaudRate = "2400" Then
                LearnPreset(BAUD_2400)
            End If
            If BaudRate = "4800" Then
                LearnPreset(BAUD_4800)
            End If

            If BaudRate = "9600" Then
                LearnPreset(BAUD_9600)
            End If

        End Sub

        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        End Sub

        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM


        End Sub

        ''' <summary>
        ''' ThermalOpenShutter sends function 0x79 with value 0 and ThermalCloseShutter with value
        ''' 1; the methods below pair codes the same way, 0x0A for gain, 0x11 for image flip, 0x0B
        ''' for FFC mode, 0x13 for AGC mode, 0x10 for the colour palettes, 0x0C for an immediate
        ''' FFC.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

            ThermalCommand(&H79, 0)
            ThermalCommand(&H0, 0)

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
            ThermalCommand(&H0, 0)

        End Sub

        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto

            ThermalCommand(&HB, 0)
            ThermalCommand(&H1, 0)

        End Sub

        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual

            ThermalCommand(&HB, 0)
            ThermalCommand(&H0, 0)

        End Sub

        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram

            ThermalCommand(&H13, 0)
            ThermalCommand(&H0, 0)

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

        ''' <summary>
        ''' Contrast must be 0 to 255 to fit the Byte parameter of ThermalCommand; it goes in the
        ''' third position of the frame after the 0x14 frame.
        ''' </summary>
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

            ThermalCommand(&H14, 0)
            ThermalCommand(Contrast, 0)

        End Sub

        ''' <summary>
        ''' Splits a 16-bit value across two frames: the high byte rides in the fourth position of
        ''' the 0x15 frame and the low byte in the third position of the next. Brightness 300
        ''' (0x012C) sends 0x15, 0x01 and then 0x2C, 0.
        ''' </summary>
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

            ThermalCommand(&H15, Brightness \ &H100)
            ThermalCommand(Brightness Mod &H100, 0)

        End Sub

        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

            ThermalCommand(&HC, 0)
            ThermalCommand(&H0, 0)

        End Sub

        ''' <summary>
        ''' Same split as ThermalSetBrightness under code 0x0D: a period of 1000 (0x03E8) sends
        ''' 0x0D, 0x03 and then 0xE8, 0.
        ''' </summary>
        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod

            ThermalCommand(&HD, FFCPeriod \ &H100)
            ThermalCommand(FFCPeriod Mod &H100, 0)

        End Sub

        ''' <summary>
        ''' Parses user text into bytes and sends them through Send, which adds start byte, address,
        ''' stop byte and checksum, so only the payload should be typed. Digits and characters
        ''' matching A-F are collected; any other character ends a byte, and each group must be
        ''' exactly two characters. So 00 07 00 01 sends a go-to-preset 1 payload, while 0 7 or
        ''' 00,,07 shows the format message and sends nothing.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand

            ' this is a function to send a command direct from the user to the camera
            Dim Counter As Integer
            Dim HexString As String = Nothing

            ' need tidy the command of spaces, pick up commas and semi colons as end of byte markers etc

            Data = Nothing												' clear the data string
            For Counter = 1 To Len(Command)
                If IsNumeric(Mid(Command, Counter, 1)) Or Mid(Command, Counter, 1) Like "[A-F]" Then
                    HexString = HexString + Mid(Command, Counter, 1)				' build up the hex string
                Else
                    If Len(HexString) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    Else
                        ' Val with the &H prefix reads the two characters as hexadecimal, so A0
                        ' becomes 160.
                        Data = Data + Chr(Val("&H" + HexString))				' convert the digits to real hex and place in string
                        HexString = Nothing									' reset the hex string
                    End If
                End If
            Next Counter

            ' The last group has no separator after it, so it is checked here; an empty command or
            ' one ending in a separator fails this check.
            If Len(HexString) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            Else
                Data = Data + Chr(Val("&H" + HexString))
                HexString = Nothing
            End If

            Send(Data)

        End Sub

        ''' <summary>
        ''' Enables or disables each shared form control for this model and reopens the serial port
        ''' at the chosen baud rate. Camset.EnableListChanges is cleared first and set again at the
        ''' end so that the state changes made here are not acted on as user changes while the forms
        ''' are being set up.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm	' this function sets up the form for this type of camera only

            ' stop any button clicks or value changes activating while the form is being setup
            ' only applies to checkboxes, radio buttons, option boxes in the settings boxes 
            Camset.EnableListChanges = False
            Camset.ConfigureMicCommsButton.Enabled = True

            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            SettingsControl.ClearNonDwellButton.Enabled = True
            SettingsControl.NDZBottomRightButton.Enabled = True
            SettingsControl.NDZTopLeftButton.Enabled = True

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

            ' The wiring options are all disabled here, so WaitForResponse's TwoWire test sees
            ' whatever state that checkbox already had.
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
            ' Save the current selection
            Dim SelectedItem As String
            ' The baud list is rebuilt with the three rates this model accepts, and the earlier
            ' selection is put back by value so a rate chosen before stays selected when it is one
            ' of these.
            SelectedItem = Camset.CamsetBaudRateList.SelectedItem
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.SelectedItem = SelectedItem

            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = False

            MicSettings.MicProtocolList.Enabled = False

            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False

            ' The port is reopened only when a rate is selected, at that rate with no parity, 8
            ' data bits and 1 stop bit; Integer.Parse relies on the list holding only the numeric
            ' strings added above.
            If Camset.CamsetBaudRateList.SelectedItem <> Nothing Then
                Camset.SetupCommPort(Integer.Parse(Camset.CamsetBaudRateList.SelectedItem), Parity.None, 8, 1)
            End If

            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = False

            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            ' Pan reverse has distinct on and off presets (80, 81), so both radios stay visible;
            ' tilt reverse and image flip use one number for both states, so only a Toggle radio
            ' is shown for them.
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
            ' Eight multi-alarm positions are offered, matching LearnMultiAlarmPos presets 16 to
            ' 23; positions 9 to 12 are disabled.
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
            SettingsControl.SetHomeTimeButton.Enabled = True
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

            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = True
            Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = True
            Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = True
            Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = True
            Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = True

            SettingsPrivacy.PrivacySaveButton.Enabled = True
            PrivacyDirectCommands.PrivacySendCommandButton.Enabled = True
            PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = True
            PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = True

            Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = True
            Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = True
            Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = True
            Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = True
            SettingsPrivacy.PrivacyInvertedIRRadioButton.Enabled = True
            SettingsPrivacy.PrivacyInvertedRadioButton.Enabled = True
            SettingsPrivacy.PrivacyCantedRadioButton.Enabled = True
            SettingsPrivacy.PrivacyUprightRadioButton.Enabled = True

            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = True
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
            Privacy3Calibration.PrivacyVerticalBendLessButton.Enabled = True
            Privacy3Calibration.PrivacyVerticalBendMoreButton.Enabled = True
            Privacy3Calibration.PrivacyPanSpeedFasterButton.Enabled = True
            Privacy3Calibration.PrivacyPanSpeedSlowerButton.Enabled = True
            Privacy3Calibration.PrivacyLoadFactoryDefaultsButton.Enabled = True
            ' Privacy controls that map to LearnPreset and PrivacyCommand calls in this class are
            ' enabled above; the Privacy4 controls from here are all disabled.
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

            BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
            BrushedMotorParams.BrushedParamsSetButton.Enabled = True
            BrushedMotorParams.BrushedParamsValueText.Enabled = True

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

            ' re enable changes since GUI is setup
            Camset.EnableListChanges = True

        End Sub

        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub
		
        ''' <summary>
        ''' SetAutoHomePreset, SetAutoHomeTour and AutoHomeOff each send one set-preset frame, with
        ''' 34, 35 and 36.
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
        ''' Seconds does not enter the frame; every call sends set-preset 43, the number
        ''' LearnAlarmPos also uses.
        ''' </summary>
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime

            LearnPreset(AUTO_ALARM_GOTO_PRESET)

        End Sub

        ''' <summary>
        ''' Four set-preset frames in fixed order: 31 twice, then AuxNumber + 1 and AuxFunction + 1,
        ''' so zero-based values 0 and 2 go out as presets 1 and 3.
        ''' </summary>
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux

            LearnPreset(REMAP_AN_AUX)
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(AuxNumber + 1)
            LearnPreset(AuxFunction + 1)

        End Sub
        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

        End Sub
        Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

            Dim Data As String = Nothing

            ReadSonySetCommand = Data

        End Function

        ''' <summary>
        ''' Uses a go-to frame, not a set-preset frame: PresetNumber 1 goes out as preset 240 and 10
        ''' as 249.
        ''' </summary>
        Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)
        End Sub

        Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff

        End Sub
        Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter

        End Sub
        Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp

        End Sub
        Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown

        End Sub
        Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp

        End Sub
        Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown

        End Sub

        Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount

        End Function
        Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData

        End Function
        Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData


        End Sub

        Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand

        End Sub
        Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand

        End Sub
        Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks

        End Sub

        Sub IRIlluminationOn() Implements Control.IRIlluminationOn

            LearnPreset(IR_ILLUMINATION_ON_PRESET)

        End Sub

        Sub IRIlluminationOff() Implements Control.IRIlluminationOff

            LearnPreset(IR_ILLUMINATION_OFF_PRESET)

        End Sub

        ''' <summary>
        ''' Each configuration sends two PrivacyCommand frames, first 0x50 with a mode value and
        ''' then 0x08 with a second value; Val with &amp;H turns the quoted hex into numbers, so
        ''' &amp;H50 becomes 80.
        ''' </summary>
        Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright

            PrivacyCommand(Val("&H50"), Val("&H01"))
            PrivacyCommand(Val("&H08"), Val("&H07"))
        End Sub
        Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted

            PrivacyCommand(Val("&H50"), Val("&H03"))
            PrivacyCommand(Val("&H08"), Val("&H07"))

        End Sub
        Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted

            PrivacyCommand(Val("&H50"), Val("&H02"))
            PrivacyCommand(Val("&H08"), Val("&H06"))
        End Sub
        ''' <summary>
        ''' Sends the same two frames as PrivacyConfigurationCanted, 0x50 with 0x03 and then 0x08
        ''' with 0x07.
        ''' </summary>
        Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR

            PrivacyCommand(Val("&H50"), Val("&H03"))
            PrivacyCommand(Val("&H08"), Val("&H07"))

        End Sub
        Sub EFlipOn() Implements Control.EFlipOn

        End Sub
        Sub EFlipOff() Implements Control.EFlipOff

        End Sub
        Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

        End Sub

        ''' <summary>
        ''' Payload 0, } (0x7D), then the parameter number and value as the third and fourth bytes,
        ''' sent as given with no range check here.
        ''' </summary>
        Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

            Data = Chr(0) + "}" + Chr(MotorParameter) + Chr(Value)
            Send(Data)

        End Sub
        Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite


        End Sub


    End Class

End Module
