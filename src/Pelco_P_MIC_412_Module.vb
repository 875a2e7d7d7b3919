' Implements the Control interface for one camera model by turning each interface call into a
' four-byte payload and passing it to Send. Send wraps the payload in a frame: 0xA0, the address
' from Camset.CurrentAddress minus one, the payload, 0xAF and an XOR checksum, then hands it to
' Communications.Transmit. Movement calls only set shared direction and speed fields;
' ManualControl rebuilds the whole payload from them, so one frame carries every active motion at
' once. Most settings are switched by learning reserved preset numbers, some in fixed sequences of
' several learns. Incoming bytes reach ReceiveData one at a time and are assembled into Response
' for WaitForResponse and the statistics readers, while SetupForm sets the shared forms to what
' this model supports.
Imports System.IO.Ports

Module Pelco_P_MIC_412_Module

    ''' <summary>
    ''' All commands share the private Data, Response and motion fields, so calls on one instance
    ''' see each other's state. For example, a pan started by Left stays in every later movement
    ''' payload until StopMic clears it, even when the next call is ZoomIn or Up.
    ''' </summary>
    Public Class Pelco_P_MIC_412
        Implements Control

        'Pelco P specfic contsants
        Private Const MaxSpeed As Integer = 63
        ''' <summary>
        ''' MaxPreset reports this to callers. Every reserved preset used below for settings lies
        ''' outside 1–15 except HOME_POSITION, which is ordinary preset 1.
        ''' </summary>
        Private Const MaxPresetNo As Integer = 15

        'Direct commands
        Private Const RESET_PRESETS_PRESET As Integer = 255
        ''' <summary>
        ''' StartRecordPattern and StopRecordPattern learn these two consecutive presets to bracket
        ''' a pattern recording.
        ''' </summary>
        Private Const SEQUENCE_RECORD_PRESET As Integer = 48
        Private Const SEQUENCE_RECORD_STOP_PRESET As Integer = 49
        Private Const AUTOHOME_5M_PRESET As Integer = 43

        'Pelco specific presets
        Private Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 88
        Private Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 89
        Private Const NONDWELL_TOP_LEFT_PRESET As Integer = 90
        Private Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 91
        ''' <summary>
        ''' SetAutoHomePreset, SetAutoHomeTour and AutoHomeOff each learn one of these three
        ''' consecutive presets.
        ''' </summary>
        Private Const AUTOHOME_PRESET1_PRESET As Integer = 34
        Private Const AUTOHOME_SEQUENCE_PRESET As Integer = 35
        Private Const AUTOHOME_OFF_PRESET As Integer = 36
        ''' <summary>
        ''' The on and off constants both hold 30, so ImageFlipOn and ImageFlipOff send the same
        ''' frame. SetupForm hides the off radio and labels the on radio Toggle to match.
        ''' </summary>
        Private Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 30
        Private Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 30
        ''' <summary>
        ''' Both tilt reverse constants hold 29, so TiltReverseOn and TiltReverseOff send an
        ''' identical frame; SetupForm shows a single Toggle radio for it.
        ''' </summary>
        Private Const TILT_REVERSE_ON_PRESET As Integer = 29
        Private Const TILT_REVERSE_OFF_PRESET As Integer = 29
        Private Const PHOTOCELL_IR_ON_PRESET As Integer = 32
        Private Const PHOTOCELL_IR_OFF_PRESET As Integer = 33
        ''' <summary>
        ''' Unlike tilt reverse and image flip, pan reverse has distinct on and off presets, 80 and
        ''' 81, so SetupForm keeps both of its radios visible.
        ''' </summary>
        Private Const PAN_REVERSE_ON_PRESET As Integer = 80
        Private Const PAN_REVERSE_OFF_PRESET As Integer = 81
        Private Const AUTO_IR_ON_PRESET As Integer = 37
        Private Const AUTO_IR_OFF_PRESET As Integer = 38
        Private Const MULTI_ALARM_ON_PRESET As Integer = 82
        Private Const MULTI_ALARM_OFF_PRESET As Integer = 83
        ''' <summary>
        ''' Here disable comes first at 84 and enable second at 85, the reverse of the on-then-off
        ''' order of the neighbouring pairs.
        ''' </summary>
        Private Const DIGITAL_ZOOM_DISABLE As Integer = 84
        Private Const DIGITAL_ZOOM_ENABLE As Integer = 85
        Private Const WASHWIPE_ON_PRESET As Integer = 78
        Private Const WASHWIPE_OFF_PRESET As Integer = 79
        Private Const AUTO_ALARM_ON_PRESET As Integer = 56
        Private Const AUTO_ALARM_OFF_PRESET As Integer = 57
        Private Const AUTO_LOWLIGHT_ON_PRESET As Integer = 58
        Private Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 59
        ''' <summary>
        ''' Base of the multi-alarm position block: LearnMultiAlarmPos maps alarm 1 to preset 16 and
        ''' alarm 8 to preset 23.
        ''' </summary>
        Private Const MULTI_ALARM_PRESET As Integer = 16
        Private Const PTZ_SCALE_ON_PRESET As Integer = 86
        Private Const PTZ_SCALE_OFF_PRESET As Integer = 87
        ''' <summary>
        ''' Base for CallSonySetPreset, which goes to preset 240 for camera preset 1, 241 for preset
        ''' 2 and so on.
        ''' </summary>
        Private Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Private Const CAMERA_COMMAND_PRESET10 As Integer = 250

        ''' <summary>
        ''' ReMapAux learns this twice to open its remap sequence; ADDRESS_CHANGE_PRESET plays the
        ''' same role in ChangeAddress.
        ''' </summary>
        Private Const REMAP_AN_AUX As Integer = 31
        Private Const ADDRESS_CHANGE_PRESET As Integer = 60

        ''' <summary>
        ''' SetMicComms learns one of these for each baud string. 4800 uses 41 and 9600 uses 40, so
        ''' the numbers do not rise with the rate.
        ''' </summary>
        Private Const BAUD_2400 As Integer = 28
        Private Const BAUD_4800 As Integer = 41
        Private Const BAUD_9600 As Integer = 40

        Private Const VISCA_38k4_PRESET As Integer = 185
        Private Const VISCA_19k2_PRESET As Integer = 186
        Private Const VISCA_96_PRESET As Integer = 187

        Private Const CAM_SCI_38k4_PRESET As Integer = 182
        Private Const CAM_SCI_96_PRESET As Integer = 184
        Private Const CAM_SCI_19k2_PRESET As Integer = 183

        Private Const WASHWIPE_PRESET As Integer = 42

        Private Const AUTO_ALARM_GOTO_PRESET As Integer = 43
        Private Const HOME_POSITION As Integer = 1
        Private Const FIND_END_STOPS As Integer = 45

        Private Const SET_TOUR1_PRESET As Integer = 50
        Private Const SET_TOUR6_PRESET As Integer = 55

        ''' <summary>
        ''' Bounds of the privacy block; the individual privacy constants below fill every number
        ''' from 61 to 75.
        ''' </summary>
        Private Const PRIVACY_PRESET_START = 61
        Private Const PRIVACY_PRESET_END = 75

        'not entirely consistent-more AVM like but convenient to use
        Private Const PRIVACY_SET_CURSOR As Integer = 61
        Private Const PRIVACY_INIT_PARAMETER As Integer = 62
        Private Const PRIVACY_LOAD_PARAMETER As Integer = 63
        Private Const PRIVACY_SAVE_PARAMETER As Integer = 64
        Private Const PRIVACY_HIDE_CURSOR As Integer = 65
        Private Const PRIVACY_SHOW_CURSOR As Integer = 66
        Private Const PRIVACY_CLEAR_CENTRAL As Integer = 67
        Private Const PRIVACY_SET_CENTRAL As Integer = 68

        'not entirely consistent-more AVM like but convenient to use
        Private Const PRIVACY_SET_STYLE As Integer = 69
        Private Const PRIVACY_HIDE_STYLE As Integer = 70
        Private Const PRIVACY_SHOW_STYLE As Integer = 71
        Private Const PRIVACY_REPLACE_ALL As Integer = 72
        Private Const PRIVACY_UNCOVER_ALL As Integer = 73
        Private Const PRIVACY_CLEAR_WHOLE As Integer = 74
        Private Const PRIVACY_SET_WHOLE As Integer = 75

        ''' <summary>
        ''' Scratch payload shared by every command builder. Each builder overwrites it before
        ''' calling Send, and because Send's parameter has the same name, the field keeps the
        ''' unframed bytes.
        ''' </summary>
        Private Data As String
        Private HexSpeed As String
        ''' <summary>
        ''' Last speed percentages stored by Left/Right and Up/Down. ManualControl scales them only
        ''' while the matching PanOn or TiltOn flag is set.
        ''' </summary>
        Private PanSpeed As Integer
        Private TiltSpeed As Integer
        ''' <summary>
        ''' Each axis has an On flag and a direction flag. The direction flag matters only while On
        ''' is True, and both persist across calls until StopMic clears the On flags.
        ''' </summary>
        Private FocusFarBit As Boolean
        Private ZoomOn As Boolean
        Private ZoomOutBit As Boolean
        Private TiltOn As Boolean
        Private TiltDown As Boolean
        Private PanOn As Boolean
        Private PanRight As Boolean
        Private CloseIris As Boolean
        ''' <summary>
        ''' Starts True, so no iris bit is sent until IrisOpen or IrisClose clears it; CloseIris
        ''' then chooses between the close bit 8 and the open bit 4.
        ''' </summary>
        Private StopIris As Boolean = True
        Private FocusOn As Boolean

        ''' <summary>
        ''' Built up byte by byte in ReceiveData and read by WaitForResponse, GetTempHumidity,
        ''' GetTimers and TestMicComms; WaitForResponse empties it before waiting.
        ''' </summary>
        Private Response As String
        ''' <summary>
        ''' The byte seen on an earlier ReceiveData call; a value of 10 here means the next byte is
        ''' checked as the start of a new message.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Holds one of the MessageType constants; ReceiveData returns it to MessageTypeNothing at
        ''' each line feed.
        ''' </summary>
        Private MessageType As Byte
        ''' <summary>
        ''' Counts bytes of the current message: set to 0 when boot text starts, set to 2 when a
        ''' reply starts after a line feed, and raised by one for each boot byte.
        ''' </summary>
        Private ReceiveCount As Integer
        Private ResponseLength As Integer
        Private ResponseSaved As Boolean
        Private PotTestControl As Integer
        Private CommsDirection As Byte = 2
        Private StartCommsSelection As Integer

        ''' <summary>
        ''' Parser states: waiting for a message start, collecting boot text up to a line feed, or
        ''' collecting reply bytes.
        ''' </summary>
        Private Const MessageTypeNothing As Integer = 0
        Private Const MessageTypeBoot As Integer = 1
        Private Const MessageTypeReply As Integer = 2

        ''' <summary>
        ''' CancelCommsTest sets this and each TestMicComms repetition checks it first; TestMicComms
        ''' clears it when a run starts.
        ''' </summary>
        Private TestCancelled As Boolean

        Private XPos As Integer

        Private Aux As Char

        ''' <summary>
        ''' Single-bit masks from 1 to 128. The second and third groups reuse the same values, so a
        ''' mask has meaning only together with the byte of its own group.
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
        ''' The home position is stored as ordinary preset 1, through the same learn command as any
        ''' user preset.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub

        Public Function GetPosition() As MICPosition Implements Control.GetPosition

        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub

        ''' <summary>
        ''' Splits a three-byte instruction over two frames, each starting with 0 and the letter w.
        ''' The first frame carries CommandByte and DataByte1; the second carries DataByte2 followed
        ''' by 0. ThermalHighGain therefore sends payloads 00 77 0A 00 and then 00 77 02 00. Both go
        ''' through Send, so neither is sent while the current address is below 1.
        ''' </summary>
        Public Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)
            Data = Chr(&H0) + "w" + Chr(CommandByte) + Chr(DataByte1)
            Send(Data)
            Data = Chr(&H0) + "w" + Chr(DataByte2) + Chr(&H0)
            Send(Data)
        End Sub

        Public Sub PotTest() Implements Control.PotTest

        End Sub

        ''' <summary>
        ''' Feeds one received byte into a small parser. A byte that follows a line feed starts a
        ''' message: a carriage return begins boot text and any other byte begins a reply. A 0xFF
        ''' with no message open also begins a reply. Boot text keeps only printable bytes, while
        ''' reply bytes are all kept. A line feed ends either kind, shows any boot text on Camset
        ''' and clears Response, so a line feed inside a reply discards what was gathered.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

            Dim RxData As Integer = 0
            'Puts the incoming data into the Response string
            Dim Temp As String = ""

            ' Every byte goes to Communications.Receive as hex text first, including bytes that
            ' the parser later drops.
            Communications.Receive(CharToHex(Receive))

            'if we found end of response
            If Receive = 10 Then
                'check if its a bootmessage - if it is strip out the Address

                If MessageType = MessageTypeBoot Then
                    ' InStr returns 0 when the marker is absent, so the current address is
                    ' replaced only when the boot text contains it.
                    RxData = InStr(Response, "ID is:")
                    If RxData > 0 Then
                        ' Checks the three characters at offsets 6 to 8 from the marker start,
                        ' which begin right after its colon, and keeps only digits. "ID is: 12"
                        ' yields 12, because the space at offset 6 is skipped. "ID is:123" yields
                        ' 123. A non-digit is skipped rather than ending the scan.
                        For i As Integer = 1 To 3
                            If Mid(Response, RxData + 5 + i, 1) Like "[0-9]" Then
                                Temp = Temp + Mid(Response, RxData + 5 + i, 1)
                            End If
                        Next
                        ' The boot display is emptied only when an address was found; otherwise
                        ' text from earlier boot messages stays and the new message is appended
                        ' below it.
                        Camset.BootMessage.Text = ""
                        ' The digits found become the address that Send reads for every later
                        ' frame.
                        Camset.CurrentAddress.Text = Temp

                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbCrLf
                End If
                ' A line feed closes the current message whatever its type. The next byte is then
                ' tested as a message start, because PreviousByte becomes 10 below.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If

            'first we need to find out what type of message this is
            If (MessageType = MessageTypeNothing) And (PreviousByte = 10) Then
                'this is start of message
                If Receive = 13 Then
                    'this is probably a reset - continue receiving until we have the line feed
                    MessageType = MessageTypeBoot
                    ' The carriage return itself is not kept. Exit Sub also skips the PreviousByte
                    ' update, so PreviousByte stays 10 while boot text is collected.
                    ReceiveCount = 0
                    Exit Sub
                Else
                    'this should be a reply response
                    MessageType = MessageTypeReply
                    ' A reply started this way keeps the preceding line feed as its first
                    ' character. A reply of n bytes after a line feed therefore leaves
                    ' Len(Response) at n + 1, and Mid positions used by readers count that byte.
                    Response = Chr(PreviousByte) + Chr(Receive)
                    ReceiveCount = 2
                    Exit Sub
                End If
            ElseIf (MessageType = MessageTypeNothing) And (Receive = &HFF) Then
                ' A reply that opens with 0xFF when no line feed preceded it; the 0xFF is kept as
                ' the first character, and PreviousByte is again left unchanged.
                MessageType = MessageTypeReply
                Response = Chr(Receive)
                Exit Sub
            ElseIf MessageType = MessageTypeBoot Then
                ' Bytes outside 32–127 are left out of the text but still counted in ReceiveCount.
                If Receive >= 32 And Receive <= 127 Then
                    'this is a bootmessage - continue saving text until we get the end of message
                    Response = Response + Chr(Receive)
                End If
                'at this point we need to count the number of bytes
                ReceiveCount += 1
            End If

            ' Reached for each reply byte after the first, because the start branches exit before
            ' this point.
            If MessageType = MessageTypeReply Then
                Response = Response + Chr(Receive)
            End If

            ' Updated only when no start branch exited, so PreviousByte tracks the last byte that
            ' did not open a message.
            PreviousByte = Receive
        End Sub
        ''' <summary>
        ''' Waits until Response holds exactly NumberOfBytes characters or WaitmS milliseconds pass.
        ''' Response is cleared first, so bytes that arrived before the call are lost. Timer counts
        ''' seconds, hence the division: 500 ms waits until 0.5 s have passed since the start.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
            Dim WaitTime As Double
            'wait for a response from the camera
            'wait until we have a whole message, or until we get to our timeout
            'returns true as soon as we receive all the data
            If (CamsetSettings.TwoWire.Checked = False) Then
                Response = ""
                WaitTime = DateAndTime.Timer
                ' Timer counts seconds since midnight and restarts at 0, so adding 86400 before
                ' Mod keeps the elapsed time positive. A start of 86399.8 and a reading of 0.1
                ' give 0.3 s instead of a negative value that would keep the loop running.
                While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - WaitTime + 86400) Mod 86400) < WaitmS / 1000
                    ' DoEvents processes pending window messages on each pass, so the form stays
                    ' responsive during this busy wait.
                    Application.DoEvents()
                End While

                ' The length must match exactly: a reply that grew past NumberOfBytes between
                ' polls returns False just like a short one.
                If Len(Response) = NumberOfBytes Then
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For i As Integer = 1 To Len(Response)
                        ' Each received character is shown in ReceiveStatusLabel as hex text
                        ' followed by a comma, in arrival order.
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, i, 1))) + ","
                    Next
                    Return True
                Else
                    Return False
                End If
            Else
                WaitTime = DateAndTime.Timer
                ' In two-wire mode there is no wait for a reply, only a 50 ms pause using the same
                ' midnight-safe arithmetic.
                While ((DateAndTime.Timer - WaitTime + 86400) Mod 86400) < 0.05
                    Application.DoEvents()
                End While
            End If
        End Function

        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub


        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            Return MaxPresetNo
        End Function
        ''' <summary>
        ''' Payload 00 07 00 n, with the preset number in the last byte. With address 1 and preset
        ''' 1, the full frame is A0 00 00 07 00 01 AF 09.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = Chr(&H0) + Chr(7) + Chr(0) + Chr(Preset)
            Send(Data)
        End Sub
        ''' <summary>
        ''' Same layout as GotoPreset but with command 03. Most settings in this class are sent by
        ''' learning a reserved preset number through this method.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            Data = Chr(&H0) + Chr(3) + Chr(0) + Chr(Preset)
            Send(Data)
        End Sub

        ''' <summary>
        ''' Payload 00 09 00 n switches auxiliary output n on; TurnOffAux uses command 0B instead.
        ''' The callers here use 1 for focus, 2 for digital zoom, 3 for iris, 4 for IR, 5 for wiper,
        ''' 6 for washer and 7 for on-screen data.
        ''' </summary>
        Public Sub TurnOnAux(ByVal AuxNumber As Byte)
            Data = Chr(&H0) + Chr(9) + Chr(&H0) + Chr(AuxNumber)
            Send(Data)
        End Sub
        Public Sub TurnOffAux(ByVal AuxNumber As Byte)
            Data = Chr(&H0) + Chr(&HB) + Chr(&H0) + Chr(AuxNumber)
            Send(Data)
        End Sub

        ''' <summary>
        ''' Maps a 0–100 percentage onto 1–63. Assigning 0.63 * SpeedPercent to an Integer rounds to
        ''' nearest with ties to even: 10 gives 6.3, stored as 6; 50 gives 31.5, stored as 32; 100
        ''' gives 63. Results below 1, including 0 and negative input, become 1, and anything above
        ''' 63 becomes 63, so a moving axis never gets speed 0.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            Dim SpeedScale As Integer

            SpeedScale = 0.63 * SpeedPercent
            If (SpeedScale < 1) Then
                SpeedScale = 1
            End If

            If (SpeedScale > MaxSpeed) Then
                SpeedScale = MaxSpeed
            End If
            Return SpeedScale

        End Function

        ''' <summary>
        ''' Frames a payload and transmits it. The address is read with Val, so only leading digits
        ''' count: "12x" addresses camera 12. The frame is 0xA0, the address minus one, the payload,
        ''' 0xAF, then the XOR of all of those bytes.
        ''' </summary>
        Public Function Send(ByVal Data As String) As Boolean
            Dim Address As String
            Dim Checksum As Integer = 0

            Address = Val(Camset.CurrentAddress.Text)
            ' A zero or non-numeric address sends nothing, which silently drops every command
            ' until Camset.CurrentAddress holds a number of at least 1.
            If Val(Address) < 1 Then Exit Function

            ' For GotoPreset(1) at address 1, this builds A0 00 00 07 00 01 AF.
            Data = Chr(&HA0) + Chr(CDbl(Address) - 1) + Data + Chr(&HAF)
            ' XOR over every byte including both markers: A0 ^ 00 ^ 00 ^ 07 ^ 00 ^ 01 ^ AF gives
            ' 09, which is appended as the final byte.
            For i As Integer = 1 To Len(Data)
                Checksum = Checksum Xor Asc(Mid(Data, i, 1))
            Next
            Data = Data + Chr(Checksum)
            Communications.Transmit(Data)
        End Function

        ''' <summary>
        ''' Rebuilds the full four-byte movement payload from the shared flags on every call. Byte 1
        ''' holds 32 for auto-pan, 8 for iris close or 4 for open, and 1 for focus far or 2 for
        ''' near. Byte 2 holds 64 for zoom out or 32 for in, 16 for tilt down or 8 for up, and 2 for
        ''' pan right or 4 for left. Bytes 3 and 4 are the scaled pan and tilt speeds.
        ''' </summary>
        Public Sub ManualControl()

            Dim tempbyte As Integer

            'issue manual control commands to camera
            'we need to do this from one command and we response on the manual button and parameters have
            'been set up by the other methods
            'set up first byte of control data
            tempbyte = 0
            ' Auto-pan is read from the checkbox on every call, so any movement or stop command
            ' also resends the current auto-pan state.
            If AuxQuickStart.AutoPanCheck.Checked = True Then
                tempbyte = tempbyte + 32
            End If

            'iris and focus control
            If StopIris = False Then
                If CloseIris = True Then
                    tempbyte = tempbyte + 8
                Else
                    tempbyte = tempbyte + 4
                End If
            End If

            If FocusOn = True Then
                If FocusFarBit = True Then
                    tempbyte = tempbyte + 1
                Else
                    tempbyte = tempbyte + 2
                End If
            End If

            ' Example: Right(50) with everything else idle gives byte 1 = 0, byte 2 = 2, byte 3 =
            ' ScaleSpeed(50) = 32 and byte 4 = 0.
            Data = Chr(tempbyte)

            'set up second byte
            tempbyte = 0
            If ZoomOn = True Then
                If ZoomOutBit = True Then
                    tempbyte = tempbyte + 64
                Else
                    tempbyte = tempbyte + 32
                End If
            End If
            If TiltOn Then
                If TiltDown = True Then
                    tempbyte = tempbyte + 16
                Else
                    tempbyte = tempbyte + 8
                End If
            End If
            If PanOn = True Then
                If PanRight = True Then
                    tempbyte = tempbyte + 2
                Else
                    tempbyte = tempbyte + 4
                End If
            End If

            Data = Data + Chr(tempbyte)

            'third byte Slew speed
            tempbyte = 0
            ' An axis that is off sends speed 0, even if PanSpeed or TiltSpeed still holds an
            ' earlier value.
            If PanOn = True Then
                tempbyte = ScaleSpeed(PanSpeed)
            End If

            Data = Data + Chr(tempbyte)
            'fourth byte tilt speed
            tempbyte = 0
            If TiltOn = True Then
                tempbyte = ScaleSpeed(TiltSpeed)
            End If
            Data = Data + Chr(tempbyte)

            Send(Data)

        End Sub

        ''' <summary>
        ''' Only the tilt fields change, so a pan started earlier stays in the payload: Up after
        ''' Left sends both the tilt-up and pan-left bits.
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
        ''' Clears every motion flag and sets StopIris, then sends the result. That payload is all
        ''' zeros except the auto-pan bit when its box is checked.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic
            PanOn = False
            TiltOn = False
            ZoomOn = False
            StopIris = True
            FocusOn = False
            ManualControl()
        End Sub


        ''' <summary>
        ''' Zoom keeps running in every later payload until StopMic; zoom has no speed byte in this
        ''' payload.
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
        ''' Focus works like zoom: the flag stays set across later movement calls until StopMic
        ''' clears it.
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
        ''' Sends one iris-open payload, then StopMic at once clears the iris and every other
        ''' motion. An iris press is therefore a single step, and it also stops any pan, tilt, zoom
        ''' or focus in progress.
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
        ''' Aux 3 on selects auto iris and aux 3 off, in ManualIris, selects manual; focus uses aux
        ''' 1 the same way.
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

        ''' <summary>
        ''' Follows the checkbox state rather than toggling, so calling it twice with the box
        ''' unchanged sends the same frame twice.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper
            If AuxQuickStart.WiperCheck.Checked = True Then
                TurnOnAux(5)
            Else
                TurnOffAux(5)
            End If
        End Sub

        ''' <summary>
        ''' Unlike the aux-based switches around it, this learns preset 86 or 87 depending on the
        ''' checkbox.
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
        ''' No field is set here. ManualControl reads AutoPanCheck itself, so this just resends the
        ''' current movement payload with the new checkbox state.
        ''' </summary>
        Public Sub AutoPan() Implements Control.AutoPan
            ManualControl()
        End Sub

        Public Sub PanReverseOn() Implements Control.PanReverseOn
            LearnPreset(PAN_REVERSE_ON_PRESET)
        End Sub
        Public Sub PanReverseOff() Implements Control.PanReverseOff
            LearnPreset(PAN_REVERSE_OFF_PRESET)
        End Sub

        'we only have toggle functionality here
        Public Sub TiltReverseOn() Implements Control.TiltReverseOn
            ' TILT_REVERSE_ON_PRESET and TILT_REVERSE_OFF_PRESET are both 29, so this and
            ' TiltReverseOff send the same frame.
            LearnPreset(TILT_REVERSE_ON_PRESET)
        End Sub
        Public Sub TiltReverseOff() Implements Control.TiltReverseOff
            LearnPreset(TILT_REVERSE_OFF_PRESET)
        End Sub
        ''' <summary>
        ''' Both image flip constants are 30, so on and off send the same learn, matching the Toggle
        ''' label SetupForm gives this control.
        ''' </summary>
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
        ''' Enable learns 85 and disable learns 84, the reverse of the on-then-off order used by the
        ''' neighbouring setting pairs.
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
        ''' Requests readings 0 to 5 with payload 00 'y' n 00 and decodes characters 5 and 6 of
        ''' Response as a big-endian 16-bit value. Types 0–2 are temperatures in tenths offset by
        ''' 40, so a raw 650 shows 25.0. Types 3–5 are humidity in tenths, so 455 shows 45.5.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim ReceivedData As Integer

            For DataType As Byte = 0 To 5
                'send the requests
                Data = Chr(&H0) + "y" + Chr(DataType) + Chr(&H0)
                'check that we got a response (send returns false if no response and displays appropriate error form)
                If Send(Data) = True Then
                    ' Mid is 1-based, so this takes the fifth character as the high byte and the
                    ' sixth as the low byte: characters with codes 2 and 138 give 2 * 256 + 138 =
                    ' 650.
                    ReceivedData = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    Select Case DataType
                        Case 0
                            ' The "0.0" format always shows one decimal, including below zero: a
                            ' raw 395 gives -0.5.
                            TemperatureTimers.CurrentTempLabel.Text = Format(ReceivedData / 10 - 40, "0.0")
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Format(ReceivedData / 10 - 40, "0.0")
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Format(ReceivedData / 10 - 40, "0.0")
                        Case 3
                            TemperatureTimers.CurrentHumidityLabel.Text = Format(ReceivedData / 10, "0.0")
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = Format(ReceivedData / 10, "0.0")
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = Format(ReceivedData / 10, "0.0")

                    End Select


                End If
            Next
        End Sub


        ''' <summary>
        ''' Requests timer types 7 to 13, one per counter row on TemperatureTimers. Each reply holds
        ''' a 16-bit day count in characters 5–6, then hours, minutes and seconds in characters 7, 8
        ''' and 9.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim DisplaySeconds As Integer
            Dim ReceivedData1 As Integer
            Dim ReceivedData2 As Integer
            Dim ReceivedData3 As Integer


            For DataType As Byte = 7 To 13
                'send the requests
                Data = Chr(&H0) + "y" + Chr(DataType) + Chr(&H0)
                'check that we got a response (send returns false if no response and displays appropriate error form)
                If Send(Data) = True Then
                    ReceivedData1 = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))    'Days
                    ReceivedData2 = Asc(Mid(Response, 7, 1))                                     'Hours
                    ReceivedData3 = Asc(Mid(Response, 8, 1))                                     'Minutes
                    DisplaySeconds = Asc(Mid(Response, 9, 1))                                    'Seconds

                    Select Case DataType
                        Case 7
                            ' Days are split into weeks and remaining days by integer division and
                            ' Mod: 17 days shows weeks 02 and days 03. "0#" pads single digits
                            ' with a leading zero.
                            TemperatureTimers.SinceBuiltW.Text = Format(ReceivedData1 \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(ReceivedData1 Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(ReceivedData2, "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(ReceivedData3, "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(DisplaySeconds, "0#")
                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(ReceivedData1 \ 7, "0#")
                            TemperatureTimers.OnTourD.Text = Format(ReceivedData1 Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(ReceivedData2, "0#")
                            TemperatureTimers.OnTourM.Text = Format(ReceivedData3, "0#")
                            TemperatureTimers.OnTourS.Text = Format(DisplaySeconds, "0#")

                        Case 9
                            TemperatureTimers.PanningW.Text = Format(ReceivedData1 \ 7, "0#")
                            TemperatureTimers.PanningD.Text = Format(ReceivedData1 Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(ReceivedData2, "0#")
                            TemperatureTimers.PanningM.Text = Format(ReceivedData3, "0#")
                            TemperatureTimers.PanningS.Text = Format(DisplaySeconds, "0#")

                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(ReceivedData1 \ 7, "0#")
                            TemperatureTimers.TiltingD.Text = Format(ReceivedData1 Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(ReceivedData2, "0#")
                            TemperatureTimers.TiltingM.Text = Format(ReceivedData3, "0#")
                            TemperatureTimers.TiltingS.Text = Format(DisplaySeconds, "0#")

                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(ReceivedData1 \ 7, "0#")
                            TemperatureTimers.StationaryD.Text = Format(ReceivedData1 Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(ReceivedData2, "0#")
                            TemperatureTimers.StationaryM.Text = Format(ReceivedData3, "0#")
                            TemperatureTimers.StationaryS.Text = Format(DisplaySeconds, "0#")

                        Case 12
                            TemperatureTimers.WipingW.Text = Format(ReceivedData1 \ 7, "0#")
                            TemperatureTimers.WipingD.Text = Format(ReceivedData1 Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(ReceivedData2, "0#")
                            TemperatureTimers.WipingM.Text = Format(ReceivedData3, "0#")
                            TemperatureTimers.WipingS.Text = Format(DisplaySeconds, "0#")

                        Case 13
                            TemperatureTimers.IRW.Text = Format(ReceivedData1 \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(ReceivedData1 Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(ReceivedData2, "0#")
                            TemperatureTimers.IRM.Text = Format(ReceivedData3, "0#")
                            TemperatureTimers.IRS.Text = Format(DisplaySeconds, "0#")
                    End Select
                End If
            Next
        End Sub

        ''' <summary>
        ''' Uses request type 6 of the same 'y' command, which sits between the reading types 0–5
        ''' and the timer types 7–13.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = Chr(&H0) + "y" + Chr(6) + Chr(&H0)
            Send(Data)
        End Sub

        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

        End Sub

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub

        ''' <summary>
        ''' AlarmNo counts from 1: alarm 1 learns preset 16 and alarm 8 learns 23. AlarmNo 0 would
        ''' learn 15, which is inside the ordinary preset range.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub

        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            'not applicable to Pelco-P MIC
        End Sub

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
            'not applicable to Pelco-P MIC
        End Sub


        Public Sub LearnWashPos() Implements Control.LearnWashPos

            LearnPreset(WASHWIPE_PRESET)

        End Sub

        ''' <summary>
        ''' Learns preset 43; SetAutoHomeTime learns the same preset number.
        ''' </summary>
        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos

            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub

        ''' <summary>
        ''' Triggered by learning reserved preset 45 rather than by a dedicated command byte.
        ''' </summary>
        Public Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)
        End Sub

        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
            'Not applicable to Pelco-P MIC

        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            'Not applicable to Pelco-P MIC

        End Sub


        ''' <summary>
        ''' Soft limits are two corner presets, 88 for top left and 89 for bottom right. The
        ''' non-dwell corners use 90 and 91, and SetupForm disables their buttons.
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
        ''' Each privacy action is a learn from the 61–75 block above: for example,
        ''' PrivacySetCrosshair learns 61 and PrivacyMaskWholeScreen learns 75. SetupForm disables
        ''' the privacy buttons for this model.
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
            LearnPreset(PRIVACY_INIT_PARAMETER) 'hopefully these are accessable through the OSD is these commands don't work!!!!!
        End Sub
        ''' <summary>
        ''' Payload 00 7F Byte1 Byte2. Unlike the preset-based privacy methods, this puts both bytes
        ''' straight into the frame.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            Data = Chr(&H0) + Chr(&H7F) + Chr(Byte1) + Chr(Byte2)
            Send(Data)
        End Sub

        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
            'Not applicable to Pelco-P MIC
        End Sub


        Public Sub ToggleCaptions() Implements Control.ToggleCaptions
            'Not applicable to Pelco-P MIC

        End Sub
        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
            'Not applicable to Pelco-P MIC

        End Sub
        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
            'Not applicable to Pelco-P MIC

        End Sub
        ''' <summary>
        ''' On-screen data uses aux 7, through the same aux on and off commands as the wiper and
        ''' washer.
        ''' </summary>
        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            TurnOnAux(7)
        End Sub
        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            TurnOffAux(7)
        End Sub

        Public Sub DisplayMenu() Implements Control.DisplayMenu
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            'Not applicable to Pelco-P MIC
        End Sub


        ''' <summary>
        ''' Runs Reps transactions with the all-zero payload 00 00 00 00, which under
        ''' ManualControl's layout sets no motion bits. A True result from Send counts as a pass.
        ''' Otherwise, an empty Response counts as a time-out and any other content as a fail. The
        ''' result box is rewritten in full after every repetition.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim Success As Integer
            Dim Fail As Integer
            Dim TimeOuts As Integer = 0
            Dim TestCount As Integer

            'do a total of Reps transactions to the MIC
            TestCancelled = False
            For TestCount = 1 To Reps
                ' Cancelling skips the body rather than leaving the loop, so the remaining
                ' repetitions pass without sending anything.
                If (TestCancelled = False) Then

                    Data = Chr(&H0) + Chr(&H0) + Chr(&H0) + Chr(&H0)
                    If Send(Data) = True Then
                        Success = Success + 1
                    Else
                        If Len(Response) = 0 Then
                            TimeOuts = TimeOuts + 1
                        Else
                            Fail = Fail + 1
                        End If
                    End If
                    CommsTesting.CommsTestResultsText.Text = "Test :: " + Format(TestCount, "") + vbCrLf
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " + Format(Success, "") + vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " + Format(Fail, "") + vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " + Format(TimeOuts, ""))
                End If
            Next
        End Sub



        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms

        End Sub

        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms

        End Sub

        ''' <summary>
        ''' Takes effect at the start of the next TestMicComms repetition.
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
        ''' Payload 00 23 00 00, the same frame for every TourNumber.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            Data = Chr(&H0) + Chr(&H23) + Chr(0) + Chr(0)
            Send(Data)
        End Sub

        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        End Sub
        ''' <summary>
        ''' Pattern recording is bracketed by learning presets 48 and 49; InsertPatternPoint only
        ''' sends a go-to for its PresetNumber.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            LearnPreset(SEQUENCE_RECORD_PRESET)
        End Sub
        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            LearnPreset(SEQUENCE_RECORD_STOP_PRESET)
        End Sub
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            GotoPreset(PresetNumber)
        End Sub
        ''' <summary>
        ''' Address 0 asks for confirmation; on Cancel the function exits with the default False and
        ''' sends nothing. Values above 254 become 1, and the new-address box is set to match.
        ''' Camset.CurrentAddress is not changed here, so Send keeps framing with the previous
        ''' address until that box changes.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Result As MsgBoxResult

            If NewAddress = 0 Then
                Result = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Result = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If

            ' The sequence is learn 60, learn 60, then a learn whose preset number is the address
            ' itself: for NewAddress 5, the third frame learns preset 5.
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(NewAddress)

            Return True
        End Function

        Public Sub ResetMic() Implements Control.ResetMic
            'Not applicable to Pelco-P MIC
        End Sub
        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

        End Sub

        ''' <summary>
        ''' Only the exact strings "2400", "4800" and "9600" send anything, each learning its BAUD_
        ''' preset; "19200" or " 9600" sends nothing. The host port is set separately, by SetupForm
        ''' from CamsetBaudRateList.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

            'doesn't handle protocol - can use a comms setup to change to different protocols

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
        ''' The shutter uses command 0x79, with 0 for open and 1 for close in the final data byte.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
            ThermalCommand(&H79, 0, 0)
        End Sub

        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
            ThermalCommand(&H79, 0, 1)
        End Sub

        ''' <summary>
        ''' Gain mode is command 0x0A with 0 for auto, 1 for low and 2 for high.
        ''' </summary>
        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
            ThermalCommand(&HA, 0, 0)
        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain
            ThermalCommand(&HA, 0, 1)
        End Sub

        Public Sub ThermalHighGain() Implements Control.ThermalHighGain
            ThermalCommand(&HA, 0, 2)
        End Sub

        ''' <summary>
        ''' Image flip is command 0x11 with 3 for on and 0 for off.
        ''' </summary>
        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
            ThermalCommand(&H11, 0, 3)
        End Sub

        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
            ThermalCommand(&H11, 0, 0)
        End Sub

        ''' <summary>
        ''' FFC mode is command 0x0B with 1 for auto and 0 for manual.
        ''' </summary>
        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
            ThermalCommand(&HB, 0, 1)
        End Sub

        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            ThermalCommand(&HB, 0, 0)
        End Sub

        ''' <summary>
        ''' AGC mode is command 0x13: histogram 0, once bright 1, auto bright 2, manual 3, linear 5,
        ''' logarithmic 6.
        ''' </summary>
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

        ''' <summary>
        ''' Colour palettes share command 0x10, with values 0 to 10 in the last data byte: white hot
        ''' 0, black hot 1, fusion 2, rainbow 3, glow bow 4, iron bow 5 and 6, sepia 7, colour 8 and
        ''' 9, ice fire 10.
        ''' </summary>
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
        ''' Contrast becomes DataByte2, so it must fit 0–255. Larger or negative values fail the
        ''' implicit Integer to Byte conversion with an overflow.
        ''' </summary>
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
            ThermalCommand(&H14, 0, Contrast)
        End Sub

        ''' <summary>
        ''' Brightness is split big-endian across the two data bytes: 1000 gives 3 and 232, sent as
        ''' 00 77 15 03 then 00 77 E8 00. Only values from 0 to 65535 fit both Byte parameters.
        ''' </summary>
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
            ThermalCommand(&H15, Brightness \ 256, Brightness Mod 256)
        End Sub

        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
            ThermalCommand(&HC, 0, 0)
        End Sub

        ''' <summary>
        ''' Uses the same high/low split as brightness: a period of 300 gives data bytes 1 and 44.
        ''' </summary>
        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            ThermalCommand(&HD, FFCPeriod \ 256, FFCPeriod Mod 256)
        End Sub

        ''' <summary>
        ''' Parses two-digit hex pairs separated by exactly one other character and sends them
        ''' through Send, which adds the header, address, end marker and checksum. "00 07 00 01"
        ''' therefore goes to preset 1. Doubled, leading or trailing separators and pairs of one or
        ''' three digits show the format message and send nothing. Any number of pairs is accepted.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim TempCommand As String = Nothing
            'Sends a command string directly to the camera - so much of string typed into box directly sent wi command delimeters.
            'Maybe a formatting etc. available later.
            Data = Nothing
            'Build the data string, taking each character and converting it to the required ASCii
            For i As Integer = 1 To Len(Command)
                ' Like is case-sensitive under the default Option Compare Binary, so only digits
                ' and uppercase A–F join a pair. A lowercase letter acts as a separator, and "0a"
                ' is rejected.
                If IsNumeric(Mid(Command, i, 1)) Or Mid(Command, i, 1) Like "[A-F]" Then
                    'build the  HEX address once we have 2 digits
                    TempCommand = TempCommand + Mid(Command, i, 1)
                Else
                    If Len(TempCommand) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    Else
                        ' Val reads the pair as hexadecimal because of the &H prefix: "A0" gives
                        ' 160.
                        Data = Data + Chr(Val("&H" + TempCommand))
                        TempCommand = Nothing
                    End If
                End If
            Next
            ' The last pair has no separator after it, so it is added here. This check also
            ' rejects a trailing separator and an empty command, since both leave no pending
            ' digits.
            If Len(TempCommand) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            Else
                Data = Data + Chr(Val("&H" + TempCommand))
                TempCommand = Nothing
            End If

            Send(Data)

        End Sub


        ''' <summary>
        ''' Sets the enabled, visible and text state of controls on the shared forms for this model
        ''' and rebuilds the host baud list. Camset.EnableListChanges is False for the whole run and
        ''' is set back to True only at the end, so the list rebuild happens with the flag off.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm 'Setup the form to reflect the capabilities of the camera
            Camset.EnableListChanges = False

            'Enable everything which can potentially be enabled and disable anything which isn't applicable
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
            ' These three are disabled but keep whatever checked state they had; WaitForResponse
            ' still reads TwoWire.Checked to choose its branch.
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
            'Set the baud rate list according to what the camera supports
            Dim TempStore As String = Camset.CamsetBaudRateList.SelectedItem
            Camset.CamsetBaudRateList.Enabled = True
            ' The previous selection is saved, the list is refilled with the three supported rates
            ' and the saved value is selected again.
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.SelectedItem = TempStore


            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = False
            MicSettings.MicProtocolList.Enabled = False
            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False

            ' The port is reopened at 8 data bits, no parity and one stop bit only when a
            ' selection exists. Integer.Parse is safe on the numeric entries added above.
            If Camset.CamsetBaudRateList.SelectedItem <> Nothing Then
                Camset.SetupCommPort(Integer.Parse(Camset.CamsetBaudRateList.SelectedItem), Parity.None, 8, 1)
            End If

            'enable/disable Camera controls
            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = False

            'enable/disable control menu
            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            ' Pan reverse keeps separate On and Off radios, matching its two presets 80 and 81.
            SettingsControl.PanReverseOnRadio.Text = "On"
            SettingsControl.PanReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOffRadio.Enabled = True
            ' Tilt reverse shows a single Toggle radio because its on and off presets are both 29;
            ' image flip below does the same for preset 30.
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

            'enable/disable alarm menu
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

            'enable/disable low light menu
            SettingsCamera.CameraPowerOffRadio.Enabled = False
            SettingsCamera.CameraPowerOnRadio.Enabled = False
            SettingsIRLowlight.MaxGainList.Enabled = False
            SettingsIRLowlight.MinShutterList.Enabled = False

            'enable/disable defaults menu
            DefaultLoader.LoadFactoryDefaults.Enabled = False


            'Commands that should be disabled but need continuing when they become applicable
            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True


            'Multi Alarm Positions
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

            'AutoHome Parameters 
            SettingsControl.AutoHomeOffRadio.Enabled = True
            SettingsControl.HomeToTourRadio.Enabled = True
            ' Pattern is the one auto-home target left disabled, matching SetAutoHomePattern,
            ' which sends nothing for this model.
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

            'disable motortesting features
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


            ' Auto mode is checked first and then both mode radios are disabled, so the analyser
            ' is left in auto mode and cannot be switched.
            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = False
            RotationAnalyser.TestModeManualRadio.Enabled = False
            RotationAnalyser.RotationAnalyserStart.Enabled = False
            RotationAnalyser.RotationAnalyserStop.Enabled = False

            'disable captions menu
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

            'setup privacy menu system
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

            'disable commstesting options
            CommsTesting.CancelCommsTestButton.Enabled = False
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = False
            CommsTesting.CommsTestButton.Enabled = False
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = False
            CommsTesting.CommsTestRepsText.Enabled = False

            'setup data monitor
            DataMonitor.TimeStampCheck.Enabled = True
            DataMonitor.DisplayASCIICheck.Enabled = True
            DataMonitor.CommsTimeCheck.Enabled = True
            DataMonitor.ClearCommsButton.Enabled = True
            DataMonitor.SaveCommsButton.Enabled = True
            DataMonitor.LogCommsCheck.Enabled = True
            DataMonitor.LineBreakAfterCharacterText.Enabled = True
            DataMonitor.LineBreakBeforeCharacterText.Enabled = True

            'disable stats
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
            ' Aux remapping stays available; its commands go through ReMapAux and its learn-31
            ' sequence.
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

            ' All thermal controls are enabled; each one maps to a ThermalCommand pair of frames.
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

            'Sony Set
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

            ' Set back only after every form change above, ending the span opened at the start of
            ' this method.
            Camset.EnableListChanges = True

        End Sub


        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub


        ''' <summary>
        ''' Auto-home targets are learns of 34 for a preset, 35 for a tour and 36 for off.
        ''' </summary>
        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset

            LearnPreset(AUTOHOME_PRESET1_PRESET)

        End Sub

        Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
            LearnPreset(AUTOHOME_SEQUENCE_PRESET)
        End Sub

        Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
            ' N/A to Pelco-P MIC
        End Sub
        Public Sub AutoHomeOff() Implements Control.AutoHomeOff

            LearnPreset(AUTOHOME_OFF_PRESET)

        End Sub

        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime

            ' Learns preset 43, the value held by both AUTO_ALARM_GOTO_PRESET and
            ' AUTOHOME_5M_PRESET.
            LearnPreset(AUTO_ALARM_GOTO_PRESET)

        End Sub

        ''' <summary>
        ''' A sequence of four learns: 31, 31, AuxNumber + 1, AuxFunction + 1. The +1 turns
        ''' zero-based arguments into preset numbers from 1, so AuxNumber 0 with AuxFunction 2 sends
        ''' learns 31, 31, 1 and 3.
        ''' </summary>
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(AuxNumber + 1)
            LearnPreset(AuxFunction + 1)
        End Sub


        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
            'Not applicable to Pelco-P MIC
        End Sub

        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            'Not applicable to Pelco-P MIC
            Dim Result As String = Nothing

            Return Result
        End Function

        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            ' A go-to, not a learn: PresetNumber 1 goes to preset 240 and PresetNumber 3 to preset
            ' 242.
            GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)
        End Sub

        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
            'Not applicable to Pelco-P MIC
        End Sub

        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
            'Not applicable to Pelco-P MIC
        End Sub

        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
            'not applicable yet
        End Function

        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
            'not applicable yet
        End Function

        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
            'not applicable yet
        End Sub

        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand
            'not applicable yet
        End Sub

        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand
            'not applicable yet
        End Sub

        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks
            'not applicable yet
        End Sub
        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            'not applicable yet
        End Sub
        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            'not applicable yet
        End Sub

        ''' <summary>
        ''' Each configuration sends two PrivacyCommand frames: 0x50 with a mode of 1 for upright, 3
        ''' for canted or 2 for inverted, then 0x08 with 7, or 6 for inverted.
        ''' PrivacyConfigurationInvertedIR sends the same two frames as PrivacyConfigurationCanted.
        ''' Val of each "&amp;H" string gives its hex value, which is narrowed to Byte on the way
        ''' in.
        ''' </summary>
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            PrivacyCommand(Val("&H50"), Val("&H01"))
            PrivacyCommand(Val("&H08"), Val("&H07"))
        End Sub
        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            PrivacyCommand(Val("&H50"), Val("&H03"))
            PrivacyCommand(Val("&H08"), Val("&H07"))
        End Sub
        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            PrivacyCommand(Val("&H50"), Val("&H02"))
            PrivacyCommand(Val("&H08"), Val("&H06"))
        End Sub
        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            PrivacyCommand(Val("&H50"), Val("&H03"))
            PrivacyCommand(Val("&H08"), Val("&H07"))
        End Sub
        Public Sub EFlipOn() Implements Control.EFlipOn
            'not supported anymore
        End Sub
        Public Sub EFlipOff() Implements Control.EFlipOff

            'not supported anymore
        End Sub
        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand
            'Do nothing
        End Sub

        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
            'do nothing
        End Sub
        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub


    End Class

End Module
