''' <summary>
''' Implements the Control interface for one pan-tilt-zoom camera unit on a serial line, turning
''' each user action into a short text frame. Every outgoing command is built in the shared Data
''' field and passed to Send. Send prefixes two address characters taken from Camset.CurrentAddress
''' and hands the frame to Communications.Transmit. Movement and lens actions send a status block
''' built from this class's motion flags and the AuxQuickStart toggles; most settings are triggered
''' by learning or going to reserved preset numbers, and the rest use fixed or hex-filled text
''' frames. Incoming bytes arrive one at a time through ReceiveData, which assembles Response and
''' sets ResponseSaved; query methods send, call WaitForResponse to poll that flag, then read hex
''' digits from character 8 of Response into form controls.
''' </summary>
Module Vicon_MIC_400_Module
''' <summary>
''' All protocol state lives in instance fields shared by every method. Data holds the frame being
''' built, Response and the fields near it track the reply in progress, and the motion flags persist
''' between calls. WaitForResponse and the EEPROM retry loops pump events. A command started from
''' one of those events replaces Data and Response before the first command reads them.
''' </summary>
Public Class Vicon_MIC_400
    Implements Control
    ''' <summary>
    ''' MaxPreset reports this as the highest ordinary preset. It stays below PRIVACY_PRESET_START
    ''' (35). Numbers from 35 up, like the other preset constants below, are passed to LearnPreset
    ''' or GotoPreset by the setting methods as function codes.
    ''' </summary>
    Const MaxPresetNo As Integer = 34
    ''' <summary>
    ''' States of the ReceiveData parser. MessageTypeNothing waits for the byte after a line feed.
    ''' MessageTypeBoot collects a printable text line that began with line feed then carriage
    ''' return. MessageTypeReply collects a reply whose total length is given in hex at characters 4
    ''' and 5.
    ''' </summary>
    Const MessageTypeNothing As Integer = 0
    Const MessageTypeBoot As Integer = 1
    Const MessageTypeReply As Integer = 2

    ''' <summary>
    ''' Upper clamp for ScaleSpeed. 2047 is 0x7FF, eleven bits, which ManualControl splits into a
    ''' four-bit high character and a seven-bit low character, so neither character sets bit 7.
    ''' </summary>
    Const MaxSpeed As Integer = 2047

    ''' <summary>
    ''' LearnHomePosition learns this code; 1 lies within the ordinary range at or below
    ''' MaxPresetNo.
    ''' </summary>
    Const HOME_POSITION As Integer = 1
    ''' <summary>
    ''' Washer goes to this code and LearnWashPos learns it. WASHER_PRESET below holds the same
    ''' value, 76, so either name reaches the same preset.
    ''' </summary>
    Const WASHWIPE_PRESET As Integer = 76
    ''' <summary>
    ''' These two share 50. LearnAlarmPos learns 50, and LearnMultiAlarmPos(1) also learns 50 + 1 -
    ''' 1 = 50, with alarms 2 to 8 mapping to 51 to 57.
    ''' </summary>
    Const AUTO_ALARM_GOTO_PRESET As Integer = 50
    Const MULTI_ALARM_PRESET As Integer = 50


    ''' <summary>
    ''' FindEndStops learns this code. Like the constants that follow, it lies above MaxPresetNo and
    ''' is used only as a function code.
    ''' </summary>
    Const FIND_END_STOPS As Integer = 108

    ''' <summary>
    ''' Each of these three is learned by its matching On method, and the Off methods send nothing.
    ''' SetupForm hides the Off radios and relabels the On radios "Toggle".
    ''' </summary>
    Const PAN_REVERSE_PRESET As Integer = 95
    Const TILT_REVERSE_PRESET As Integer = 96
    Const PICTURE_FLIP_MIRROR_PRESET As Integer = 97
    Const PHOTOCELL_IR_ON_PRESET As Integer = 115
    Const PHOTOCELL_IR_OFF_PRESET As Integer = 116
    Const AUTO_IR_ON_PRESET As Integer = 69
    Const AUTO_IR_OFF_PRESET As Integer = 70
    Const INTERMITANT_WIPE_ON_PRESET As Integer = 78
    Const INTERMITANT_WIPE_OFF_PRESET As Integer = 77

    ''' <summary>
    ''' Corner codes for SSTopLeft, SSBottomRight, NDZTopLeft and NDZBottomRight, each sent by a
    ''' single LearnPreset call.
    ''' </summary>
    Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 90
    Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 91
    Const NONDWELL_TOP_LEFT_PRESET As Integer = 92
    Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 93
    ''' <summary>
    ''' SetAutoHomePreset, SetAutoHomeTour and AutoHomeOff each learn one of these. There is no
    ''' auto-home pattern code, and SetAutoHomePattern sends nothing.
    ''' </summary>
    Const AUTOHOME_PRESET1_PRESET As Integer = 103
    Const AUTOHOME_SEQUENCE_PRESET As Integer = 104
    Const AUTOHOME_OFF_PRESET As Integer = 105

    Const MULTI_ALARM_ON_PRESET As Integer = 71
    Const MULTI_ALARM_OFF_PRESET As Integer = 72

    Const IR_ILLUMINATION_ON_PRESET As Integer = 119
    Const IR_ILLUMINATION_OFF_PRESET As Integer = 120

    ''' <summary>
    ''' The privacy codes fill 35 to 49 with no gaps. START and END bound that block, and each
    ''' single-code privacy method learns exactly one of them.
    ''' </summary>
    Const PRIVACY_PRESET_START As Integer = 35
    Const PRIVACY_PRESET_END As Integer = 49
    Const PRIVACY_SET_WHOLE As Integer = 49
    Const PRIVACY_CLEAR_WHOLE As Integer = 48
    Const PRIVACY_UNCOVER_ALL As Integer = 47
    Const PRIVACY_REPLACE_ALL As Integer = 46
    Const PRIVACY_SHOW_STYLE As Integer = 45
    Const PRIVACY_HIDE_STYLE As Integer = 44
    Const PRIVACY_SET_STYLE As Integer = 43
    Const PRIVACY_SET_CENTRAL As Integer = 42
    Const PRIVACY_CLEAR_CENTRAL As Integer = 41
    Const PRIVACY_SHOW_CURSOR As Integer = 40
    Const PRIVACY_HIDE_CURSOR As Integer = 39
    Const PRIVACY_SAVE_PARAMETER As Integer = 38
    Const PRIVACY_LOAD_PARAMETER As Integer = 37
    Const PRIVACY_INIT_PARAMETER As Integer = 36
    Const PRIVACY_SET_CURSOR As Integer = 35

    Const AUTO_ALARM_ON_PRESET As Integer = 73
    Const AUTO_ALARM_OFF_PRESET As Integer = 74

    ''' <summary>
    ''' Marker codes that are learned ahead of a value. ChangeAddress learns SET_ADDRESS_BYTE twice
    ''' before the new address. PrivacyCommand learns each PRIVACY_DATABYTE code right before the
    ''' byte it announces.
    ''' </summary>
    Const SET_ADDRESS_BYTE As Integer = 99
    Const PRIVACY_DATABYTE_1 As Integer = 101
    Const PRIVACY_DATABYTE_2 As Integer = 102

    ''' <summary>
    ''' Sequence codes. StartPatternTour goes to SEQUENCE_RUN, while StartRecordPattern and
    ''' InsertPatternPoint learn SEQUENCE_CLEAR, SEQUENCE_LEARN_STEP and SEQUENCE_SET_DWELL.
    ''' </summary>
    Const SEQUENCE_CLEAR As Integer = 82
    Const SEQUENCE_RUN As Integer = 88
    Const SEQUENCE_LEARN_STEP As Integer = 80
    Const SEQUENCE_SET_DWELL As Integer = 83
    Const WASHER_PRESET As Integer = 76
    ''' <summary>
    ''' SetMicComms learns this code only when the requested baud text is exactly "Toggle
    ''' 9600/4800".
    ''' </summary>
    Const TOGGLE_BAUD As Integer = 75

    ''' <summary>
    ''' PTZScale picks one of these two codes according to AuxQuickStart.PTZScaleCheck.
    ''' </summary>
    Const PTZ_SCALE_ON As Integer = 117
    Const PTZ_SCALE_OFF As Integer = 118

    ''' <summary>
    ''' BrushedMotorParameter learns MOTOR_PARAM_1, the parameter number, MOTOR_PARAM_2, then the
    ''' value, in that order.
    ''' </summary>
    Const MOTOR_PARAM_1 As Integer = 106
    Const MOTOR_PARAM_2 As Integer = 107

    ''' <summary>
    ''' Bit masks for the first status byte, which GetMicStatus reads from characters 8 and 9 of its
    ''' reply. GetMicStatus tests the first three bits there with literal values equal to these
    ''' constants.
    ''' </summary>
    Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1
    Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2
    Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4
    Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8
    Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = 16
    Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = 32
    Const GET_MIC_SETTINGS_WASHWIPE As Integer = 64
    Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = 128

    ''' <summary>
    ''' Masks for the second status byte, characters 10 and 11. The values repeat those of the first
    ''' group, so a mask only has meaning against the byte it belongs to.
    ''' </summary>
    Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1
    Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2
    Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4
    Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8
    Const GET_MIC_SETTINGS_AUTOFLIP As Integer = 16
    Const GET_MIC_SETTINGS_AUTO_IR As Integer = 32
    Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = 64
    Const GET_MIC_SETTINGS_AUTOHOME As Integer = 128

    ''' <summary>
    ''' Mask for the third byte, characters 12 and 13. GetMicStatus reads this byte only when the
    ''' AUTOHOME bit of the second byte is set: a set bit picks the preset radio, a clear bit the
    ''' tour radio.
    ''' </summary>
    Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1

    ''' <summary>
    ''' Shared outgoing frame, held without the address prefix. Each command overwrites it before
    ''' calling Send. The EEPROM loops rebuild it only when their retry counter is zero, so a retry
    ''' resends it unchanged.
    ''' </summary>
    Dim Data As String
    Dim HexSpeed As String
    ''' <summary>
    ''' Motion and lens flags that GetNormalCommand turns into bits. They persist across calls: each
    ''' direction method sets its own flag and clears only its opposite, so pan and tilt combine.
    ''' StopMic clears all of them.
    ''' </summary>
    Dim PanRight As Boolean
    Dim PanLeft As Boolean
    Dim TiltUp As Boolean
    Dim TiltDown As Boolean
    Dim ZoomInBit As Boolean
    Dim ZoomOutBit As Boolean
    Dim IrisOpenBit As Boolean
    Dim IrisCloseBit As Boolean
    Dim FocusFarBit As Boolean
    Dim FocusNearBit As Boolean
    ''' <summary>
    ''' Adds bit 0x10 to the third status byte. Only AutoLowlightOn and AutoLowlightOff change it.
    ''' StopMic leaves it alone, so it rides along in every later frame.
    ''' </summary>
    Dim FrameIntegrationOn As Boolean
    ''' <summary>
    ''' Reply text built by ReceiveData. A reply keeps the line feed that came before it, so the
    ''' payload begins at character 8. Readers that take Len - 9 characters drop the last two.
    ''' WaitForResponse empties this field before each wait.
    ''' </summary>
    Dim Response As String
    ''' <summary>
    ''' The byte received before the current one. ReceiveData exits early on the byte that starts a
    ''' message and does not update this field there, so it still holds the line feed when the third
    ''' byte arrives.
    ''' </summary>
    Dim PreviousByte As Byte
    Dim MessageType As Byte
    ''' <summary>
    ''' Characters of the current message so far, counting the leading line feed for a reply.
    ''' ResponseLength is the total read from characters 4 and 5, and ResponseSaved turns True when
    ''' the two match.
    ''' </summary>
    Dim ReceiveCount As Integer
    Dim ResponseLength As Integer
    ''' <summary>
    ''' Completion flag polled by WaitForResponse. ReceiveData sets it; WaitForResponse clears it,
    ''' and so does every line feed.
    ''' </summary>
    Dim ResponseSaved As Boolean
    ''' <summary>
    ''' Speeds as percentages, scaled by ScaleSpeed in every ManualControl frame. They are never
    ''' reset, so stop and lens frames still carry the last pan and tilt speeds.
    ''' </summary>
    Dim PanSpeed As Integer
    Dim TiltSpeed As Integer
    Dim PotTestControl As Integer
    Dim CommsDirection As Byte = 2
    Dim StartCommsSelection As Integer
    ''' <summary>
    ''' Set by CancelCommsTest, which can run while a test loop waits inside WaitForResponse's
    ''' DoEvents. The loops check it once per repetition and skip the remaining repetitions once it
    ''' is set.
    ''' </summary>
    Dim TestCancelled As Boolean
    Dim XPos As Integer


#Region "General Functions"
    ' Take a byte and Process it 

    Public Function GetPosition() As MICPosition Implements Control.GetPosition

    End Function

    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

    End Sub

    Public Sub PotTest() Implements Control.PotTest


    End Sub

    ''' <summary>
    ''' The home position is preset HOME_POSITION, learned like any other preset.
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition
        LearnPreset(HOME_POSITION)
    End Sub

    ''' <summary>
    ''' Feeds one received byte into a small parser. A line feed ends the current message and resets
    ''' the state; the byte after it picks the type, with carriage return meaning a boot text line
    ''' and anything else a reply. Boot lines keep only printable bytes and are appended to
    ''' Camset.BootMessage. Replies keep every byte until the count reaches the hex length in
    ''' characters 4 and 5; then ResponseSaved tells WaitForResponse the reply is complete.
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

        Dim StartResp As Integer = 0
        Dim ReturnText As String = ""
        Dim X As Integer


        ' Every byte goes to Communications.Receive, through CharToHex, before any parsing. Bytes
        ' that the parser later drops are therefore still reported.
        Communications.Receive(CharToHex(Receive))

        ' A line feed closes whatever message is open. It is handled before the start check below,
        ' so the byte after it, not the line feed itself, chooses the next message type.
        If Receive = 10 Then
            If MessageType = MessageTypeBoot Then
                ' In a boot line, the three characters right after "ID is:" are scanned and only
                ' their digits are kept. "ID is: 42" yields "42", and "ID is:042" yields "042".
                StartResp = InStr(Response, "ID is:")
                If StartResp > 0 Then
                    For X = 1 To 3
                        If Mid(Response, StartResp + 5 + X, 1) Like "[0-9]" Then
                            ReturnText = ReturnText + Mid(Response, StartResp + 5 + X, 1)
                        End If
                    Next
                    ' When an ID is found, the boot text box is cleared first, so it shows the ID
                    ' line and the lines after it. CurrentAddress then takes the ID, and Send uses
                    ' it for every later command.
                    Camset.BootMessage.Text = ""
                    Camset.CurrentAddress.Text = ReturnText
                End If
                Camset.BootMessage.Text = Camset.BootMessage.Text + Response & Chr(13) & Chr(10)
            End If

            ' The reset runs on every line feed, whatever the message type. An unfinished reply is
            ' dropped and ResponseSaved falls back to False.
            Response = ""
            ResponseSaved = False
            MessageType = MessageTypeNothing
        End If

        ' Runs only for the byte after a line feed. Exit Sub skips the PreviousByte update at the
        ' end, and the length read below depends on that.
        If MessageType = MessageTypeNothing And PreviousByte = 10 Then
            If Receive = 13 Then
                MessageType = MessageTypeBoot
                ReceiveCount = 0
            Else
                MessageType = MessageTypeReply
                ' A reply keeps its leading line feed as character 1, so ReceiveCount starts at 2
                ' here.
                Response = Chr(PreviousByte) + Chr(Receive)
                ReceiveCount = 2
            End If
            Exit Sub
        End If

        ' Boot text keeps only bytes 32 to 127. Control bytes such as the carriage return are
        ' counted but not stored.
        If MessageType = MessageTypeBoot Then
            If Receive >= 32 And Receive <= 127 Then
                Response = Response + Chr(Receive)
            End If
            ReceiveCount = ReceiveCount + 1
        End If

        If MessageType = MessageTypeReply Then
            Response = Response + Chr(Receive)
            ReceiveCount = ReceiveCount + 1
            ' At the fifth character, PreviousByte and Receive are characters 4 and 5, read as two
            ' hex digits. For example, "0C" gives a total length of 12, so the reply completes
            ' when its twelfth character, counting the line feed, is appended.
            If ReceiveCount = 5 Then
                ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
            End If
            ' On completion, the reply is also copied to ReceiveStatusLabel as one CharToHex value
            ' per character, each followed by a comma.
            If ReceiveCount = ResponseLength Then
                ResponseSaved = True
                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For X = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text += CharToHex(Asc(Mid(Response, X, 1))) & ","
                Next
            End If
        End If

        PreviousByte = Receive

    End Sub

    ''' <summary>
    ''' Checks a reply's checksum. The XOR of every character except the last, including the leading
    ''' line feed, plus 128 must equal the code of the last character. For example, a body whose XOR
    ''' is 0x15 needs a final character of 0x95.
    ''' </summary>
    Public Function CheckCS(ByVal Command As String) As Boolean
        Dim X As Byte
        Dim CalcCS As Byte
        CheckCS = False
        For X = 1 To Len(Command) - 1
            CalcCS = CalcCS Xor Asc(Mid(Command, X, 1))
        Next
        ' The sum is compared as an Integer, so a body whose XOR is 0x80 or more never matches.
        If CalcCS + 128 = Asc(Mid(Command, Len(Command), 1)) Then CheckCS = True
    End Function

    ''' <summary>
    ''' Polls until ReceiveData marks a complete reply or WaitmS elapses, and returns whether one
    ''' arrived. Timer counts seconds, hence the division: a 500 ms wait runs 0.5 s from StartTime.
    ''' </summary>
    Public Function WaitForResponse(ByVal WaitmS As Integer) As Boolean
        Dim StartTime As Double

        ' In two-wire mode the method neither clears nor checks Response. It waits a fixed 50 ms
        ' and ends without a Return, so it yields False and every caller takes its no-reply path.
        If Not CamsetSettings.TwoWire.Checked Then
            ' Clearing these here means a flag or text left from an earlier reply is not taken as
            ' the answer to the frame just sent.
            ResponseSaved = False
            Response = ""
            StartTime = DateAndTime.Timer
            ' DoEvents lets pending window messages, such as a CancelCommsTest click, run during
            ' the wait. Timer restarts at midnight, so elapsed time is taken modulo 86400: a start
            ' of 86399.8 and a reading of 0.3 give 0.5 s.
            Do Until ResponseSaved = True Or ((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= WaitmS / 1000
                Application.DoEvents()
            Loop
            Return ResponseSaved
        Else
            StartTime = DateAndTime.Timer
            Do Until ((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= 50 / 1000
                Application.DoEvents()
            Loop
        End If
    End Function

    Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
        PotTestControl = Control
    End Sub

    Public Function MaxPreset() As Integer Implements Control.MaxPreset
        MaxPreset = MaxPresetNo
    End Function

    ''' <summary>
    ''' Frame layout: the four-character status block from GetNormalCommand, code 0x10, the preset
    ''' number as one character, then two zero characters. Numbers of 128 and above are refused with
    ''' a message box and nothing is sent, so any reserved code that goes through here must stay
    ''' below 128.
    ''' </summary>
    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
        If Preset < 128 Then
            Data = GetNormalCommand() & Chr(&H10) & Chr(Preset) & Chr(0) & Chr(0)
            Send(Data)
        Else
            MsgBox("Preset value is too high, Vicon only supports presets up to 127", MsgBoxStyle.OkOnly, "Info")
        End If
    End Sub

    ''' <summary>
    ''' Uses the same frame as GotoPreset but with code 0x11 and no upper check, so callers such as
    ''' PrivacyCommand can pass any byte. Camset.Delay(50) runs before every frame, which spaces out
    ''' the chains of LearnPreset calls used for markers and values.
    ''' </summary>
    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
        Camset.Delay(50)
        Data = GetNormalCommand() & Chr(&H11) & Chr(Preset) & Chr(0) & Chr(0)
        Send(Data)
    End Sub

    ''' <summary>
    ''' Builds the four-character status block that starts every movement, lens and preset frame.
    ''' Each byte is a sum of distinct single-bit flags, so the sum equals a bitwise OR and never
    ''' exceeds 0x7E; the fourth byte is always zero. Several bits come straight from AuxQuickStart
    ''' controls, which is why toggle methods such as Wiper and IR only need to resend this block.
    ''' </summary>
    Public Function GetNormalCommand() As String
        Dim FirstByte As Integer

        FirstByte = 0
        ' First byte: pan, tilt, auto pan and auto iris. Pan right plus tilt up, with auto iris
        ' checked, gives 0x20 + 0x10 + 0x02 = 0x32.
        If PanRight = True Then FirstByte = FirstByte + &H20
        If PanLeft = True Then FirstByte = FirstByte + &H40
        If TiltDown = True Then FirstByte = FirstByte + &H8
        If TiltUp = True Then FirstByte = FirstByte + &H10
        If AuxQuickStart.AutoPanCheck.Checked = True Then FirstByte = FirstByte + &H4
        If AuxQuickStart.AutoIrisRadio.Checked = True Then FirstByte = FirstByte + &H2

        GetNormalCommand = Chr(FirstByte)

        ' Second byte: zoom, focus and iris movement, all taken from this class's flags.
        FirstByte = 0
        If ZoomOutBit = True Then FirstByte = FirstByte + &H40
        If ZoomInBit = True Then FirstByte = FirstByte + &H20
        If FocusFarBit = True Then FirstByte = FirstByte + &H10
        If FocusNearBit = True Then FirstByte = FirstByte + &H8
        If IrisOpenBit = True Then FirstByte = FirstByte + &H4
        If IrisCloseBit = True Then FirstByte = FirstByte + &H2

        GetNormalCommand = GetNormalCommand & Chr(FirstByte)

        ' Third byte: focus mode, digital zoom, frame integration, IR, wiper and on-screen data.
        ' Only frame integration comes from a field; the rest come from checkboxes.
        FirstByte = 0
        If AuxQuickStart.ManualFocusRadio.Checked = True Then FirstByte = FirstByte + &H40
        If AuxQuickStart.DZCheck.Checked = True Then FirstByte = FirstByte + &H20
        If FrameIntegrationOn = True Then FirstByte = FirstByte + &H10
        If AuxQuickStart.IRCheck.Checked = True Then FirstByte = FirstByte + &H8
        If AuxQuickStart.WiperCheck.Checked = True Then FirstByte = FirstByte + &H4
        If AuxQuickStart.OnScreenDataCheck.Checked = True Then FirstByte = FirstByte + &H2

        GetNormalCommand = GetNormalCommand & Chr(FirstByte) & Chr(0)

    End Function

    ''' <summary>
    ''' Sends the status block followed by pan speed, then tilt speed, each as two characters: bits
    ''' 7 to 10 of the scaled speed, then bits 0 to 6. At 100 percent, ScaleSpeed gives 2047
    ''' (0x7FF), which goes out as 15 and 127.
    ''' </summary>
    Public Sub ManualControl()
        Data = GetNormalCommand()
        Dim FirstByte, SecondByte As Byte
        ' The masked value is an exact multiple of 0x80, so the division leaves no fraction to
        ' round when it is stored in a Byte.
        FirstByte = (ScaleSpeed(PanSpeed) And &H780) / &H80
        SecondByte = ScaleSpeed(PanSpeed) And &H7F
        Data = Data & Chr(FirstByte) & Chr(SecondByte)

        FirstByte = (ScaleSpeed(TiltSpeed) And &H780) / &H80
        SecondByte = ScaleSpeed(TiltSpeed) And &H7F
        Data = Data & Chr(FirstByte) & Chr(SecondByte)

        Send(Data)
    End Sub

    ''' <summary>
    ''' Worked values: 50 percent gives 1023.5, which Integer conversion rounds to the even 1024; 1
    ''' percent gives 20. Zero or less clamps to 1, and anything above 100 clamps to MaxSpeed.
    ''' </summary>
    Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
        'Scale from speedpercent 1 -> 100%
        'To Speed 1 -> 2047
        'To ensure 100% = 2047 use the following formula
        ScaleSpeed = 20.47 * SpeedPercent

        'now make sure it is within range

        If ScaleSpeed < 1 Then
            ScaleSpeed = 1
        End If
        If ScaleSpeed > MaxSpeed Then
            ScaleSpeed = MaxSpeed
        End If
    End Function


    ' This code sends the correct start bytes for the selected address in the Vicon MIC-400
    ' It then transmits the string contained in Data to the mic and clears
    ' the string ready for the next addition of Commands.

    Public Sub Send(ByVal Data As String)

        Dim FirstByte, SecondByte As Byte

        ' The address is split into nibbles, so 37 (0x25) gives 2 and 5. Val returns 0 for text
        ' that is not numeric, and bits above the low byte are dropped, so 256 addresses the same
        ' unit as 0.
        FirstByte = (Val(Camset.CurrentAddress.Text) And &HF0) / 16
        SecondByte = Val(Camset.CurrentAddress.Text) And &HF

        ' Header: the high nibble plus 128, which lies in 0x80 to 0x8F, then the low nibble plus
        ' 96, which lies in 0x60 to 0x6F; address 37 gives characters 130 and 101. Data here is
        ' the ByVal parameter, which hides the field of the same name, so the field keeps its
        ' unprefixed frame for retries.
        Data = Chr(FirstByte + 128) & Chr(SecondByte + 64 + 32) & Data
        Communications.Transmit(Data)
    End Sub
#End Region

#Region "Manual Control Functions"

    ''' <summary>
    ''' Up and Down set one tilt flag and clear the other; Left and Right do the same for pan. The
    ''' other axis keeps its flags and speed, so Up followed by Right moves diagonally until
    ''' StopMic.
    ''' </summary>
    Public Sub Up(ByVal Speed As Integer) Implements Control.Up
        TiltUp = True
        TiltDown = False
        TiltSpeed = Speed
        ManualControl()
    End Sub

    Public Sub Down(ByVal Speed As Integer) Implements Control.Down
        TiltDown = True
        TiltUp = False
        TiltSpeed = Speed
        ManualControl()
    End Sub

    Public Sub Left(ByVal Speed As Integer) Implements Control.Left
        PanLeft = True
        PanRight = False
        PanSpeed = Speed
        ManualControl()
    End Sub

    Public Sub Right(ByVal Speed As Integer) Implements Control.Right
        PanRight = True
        PanLeft = False
        PanSpeed = Speed
        ManualControl()
    End Sub

    ''' <summary>
    ''' Clears every motion and lens flag, then sends one frame. Speeds, FrameIntegrationOn and the
    ''' checkbox bits are left as they are, so the stop frame still carries them.
    ''' </summary>
    Public Sub StopMic() Implements Control.StopMic
        PanRight = False
        PanLeft = False
        TiltUp = False
        TiltDown = False
        ZoomInBit = False
        ZoomOutBit = False
        IrisOpenBit = False
        IrisCloseBit = False
        FocusFarBit = False
        FocusNearBit = False
        ManualControl()
    End Sub

    ''' <summary>
    ''' Zoom and focus directions latch like pan and tilt. The flag stays set, and later frames keep
    ''' zooming or focusing until the opposite call or StopMic.
    ''' </summary>
    Public Sub ZoomIn() Implements Control.ZoomIn
        ZoomInBit = True
        ZoomOutBit = False
        ManualControl()
    End Sub

    Public Sub ZoomOut() Implements Control.ZoomOut
        ZoomOutBit = True
        ZoomInBit = False
        ManualControl()
    End Sub

    Public Sub FocusNear() Implements Control.FocusNear
        FocusNearBit = True
        FocusFarBit = False
        ManualControl()
    End Sub

    Public Sub FocusFar() Implements Control.FocusFar
        FocusFarBit = True
        FocusNearBit = False
        ManualControl()
    End Sub

    ''' <summary>
    ''' Iris moves are pulses: one frame with the bit set, then an immediate frame with it cleared,
    ''' so the iris flags never stay set.
    ''' </summary>
    Public Sub IrisOpen() Implements Control.IrisOpen
        IrisOpenBit = True
        ManualControl()
        IrisOpenBit = False
        ManualControl()
    End Sub

    Public Sub IrisClose() Implements Control.IrisClose
        IrisCloseBit = True
        ManualControl()
        IrisCloseBit = False
        ManualControl()
    End Sub

    ''' <summary>
    ''' These mode methods send no mode value of their own. GetNormalCommand reads
    ''' AuxQuickStart.AutoIrisRadio and ManualFocusRadio, so the frame reflects whatever those
    ''' radios hold when the call is made.
    ''' </summary>
    Public Sub AutoIris() Implements Control.AutoIris
        ManualControl()
    End Sub

    Public Sub ManualIris() Implements Control.ManualIris
        ManualControl()
    End Sub

    Public Sub AutoFocus() Implements Control.AutoFocus
        ManualControl()
    End Sub

    Public Sub ManualFocus() Implements Control.ManualFocus
        ManualControl()
    End Sub

    ''' <summary>
    ''' Wiper, IR, DigitalZoom and AutoPan likewise just resend the status block with the current
    ''' WiperCheck, IRCheck, DZCheck and AutoPanCheck states.
    ''' </summary>
    Public Sub Wiper() Implements Control.Wiper
        ManualControl()
    End Sub

    ''' <summary>
    ''' Unlike the checkbox toggles, PTZ scaling is set by learning one of two codes, chosen from
    ''' PTZScaleCheck.
    ''' </summary>
    Public Sub PTZScale() Implements Control.PTZScale
        If AuxQuickStart.PTZScaleCheck.Checked Then
            LearnPreset(PTZ_SCALE_ON)
        Else
            LearnPreset(PTZ_SCALE_OFF)
        End If
    End Sub

    ''' <summary>
    ''' Washing goes to the WASHWIPE_PRESET code rather than learning it. Learning that same number
    ''' is what LearnWashPos does.
    ''' </summary>
    Public Sub Washer() Implements Control.Washer
        GotoPreset(WASHWIPE_PRESET)
    End Sub

    Public Sub IR() Implements Control.IR
        ManualControl()
    End Sub

    Public Sub DigitalZoom() Implements Control.DigitalZoom
        ManualControl()
    End Sub

    Public Sub AutoPan() Implements Control.AutoPan
        ManualControl()
    End Sub

#End Region

#Region "On / Off Setup"

    ''' <summary>
    ''' Pan reverse, tilt reverse and image flip each learn a single code with no matching off code.
    ''' The Off methods send nothing, in line with SetupForm showing one "Toggle" radio.
    ''' </summary>
    Public Sub PanReverseOn() Implements Control.PanReverseOn
        LearnPreset(PAN_REVERSE_PRESET)
    End Sub

    Public Sub PanReverseOff() Implements Control.PanReverseOff

    End Sub

    Public Sub TiltReverseOn() Implements Control.TiltReverseOn
        LearnPreset(TILT_REVERSE_PRESET)
    End Sub

    Public Sub TiltReverseOff() Implements Control.TiltReverseOff

    End Sub
    Public Sub ImageFlipOn() Implements Control.ImageFlipOn
        LearnPreset(PICTURE_FLIP_MIRROR_PRESET)
    End Sub

    Public Sub ImageFlipOff() Implements Control.ImageFlipOff

    End Sub

    Public Sub WashWipeOn() Implements Control.WashWipeOn

    End Sub
    Public Sub WashWipeOff() Implements Control.WashWipeOff

    End Sub

    ''' <summary>
    ''' The alarm, photocell, auto-IR and IR illumination On/Off pairs each learn their own code:
    ''' one frame per call, with no reply awaited.
    ''' </summary>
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
    End Sub

    Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff

    End Sub

    ''' <summary>
    ''' Auto lowlight is the frame integration bit. The field is set and a frame is sent at once,
    ''' and the bit stays in every later frame until AutoLowlightOff.
    ''' </summary>
    Public Sub AutoLowlightOn() Implements Control.AutoLowlightOn
        FrameIntegrationOn = True
        ManualControl()
    End Sub

    Public Sub AutoLowlightOff() Implements Control.AutoLowlightOff
        FrameIntegrationOn = False
        ManualControl()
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

    ''' <summary>
    ''' Camera power frames are fixed text passed to Send, which adds the address prefix. No reply
    ''' is awaited.
    ''' </summary>
    Public Sub CameraPowerOn() Implements Control.CameraPowerOn
        Data = "r8101040002FF"
        Send(Data)
        'wait d1905406FF
        'wait d9
    End Sub

    Public Sub CameraPowerOff() Implements Control.CameraPowerOff
        Data = "r8101040003FF"
        Send(Data)
        'wait d1905406FF
        'wait d9
    End Sub

    Public Sub AutoIROn() Implements Control.AutoIROn
        LearnPreset(AUTO_IR_ON_PRESET)
    End Sub

    Public Sub AutoIROff() Implements Control.AutoIROff
        LearnPreset(AUTO_IR_OFF_PRESET)
    End Sub

    ''' <summary>
    ''' Queries six readings with "~00" to "~05". Each reply carries four hex digits at characters 8
    ''' to 11. The first three are divided by 10 and reduced by 40; the last three are only divided
    ''' by 10. A reply of "0226" (550) shows 15 for the temperature rows and 55 for the humidity
    ''' rows.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity
        Dim X As Byte

        For X = 0 To 5
            Data = "~" & "0" & Hex(X)
            Send(Data)
            ' A query that gets no reply leaves its label unchanged, and the loop moves on to the
            ' next index.
            If WaitForResponse(Camset.DefaultWait) Then
                Select Case X
                    Case 0 'current temp
                        TemperatureTimers.CurrentTempLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10) - 40
                    Case 1 'max temp
                        TemperatureTimers.MaxTempLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10) - 40
                    Case 2 'min temp
                        TemperatureTimers.MinTempLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10) - 40
                    Case 3 'current humidity
                        TemperatureTimers.CurrentHumidityLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10)
                    Case 4 'Max humidity
                        TemperatureTimers.MaxHumidityLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10)
                    Case 5 'Min humidity
                        TemperatureTimers.MinHumidityLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10)
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads seven counters with "~07" to "~0D", since Hex renders 10 to 13 as A to D. Index 6 is
    ''' skipped here and used by ClearStatistics. Characters 8 to 11 hold a count that is split by 7
    ''' into the W and D fields; characters 12 to 17 give H, M and S as two hex digits each. "0010"
    ''' gives W 02 and D 02, since format "0#" pads to two digits.
    ''' </summary>
    Public Sub GetTimers() Implements Control.GetTimers
        Dim X As Byte

        For X = 7 To 13
            Data = "~" & "0" & Hex(X)
            Send(Data)
            If WaitForResponse(Camset.DefaultWait) Then
                Select Case X
                    Case 7
                        TemperatureTimers.SinceBuiltW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.SinceBuiltD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    Case 8
                        TemperatureTimers.OnTourW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.OnTourD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    Case 9
                        TemperatureTimers.PanningW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.PanningD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    Case 10
                        TemperatureTimers.TiltingW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.TiltingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    Case 11
                        TemperatureTimers.StationaryW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.StationaryD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    Case 12
                        TemperatureTimers.WipingW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.WipingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    Case 13
                        TemperatureTimers.IRW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.IRD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                End Select
            End If

        Next

    End Sub

    ''' <summary>
    ''' Uses index 6, the one index the temperature and timer reads leave out.
    ''' </summary>
    Public Sub ClearStatistics() Implements Control.ClearStatistics
        Data = "~06"
        Send(Data)
    End Sub

    ''' <summary>
    ''' Sends "[00" followed by each digit's character code in hex, so "12" becomes "[003132". Any
    ''' non-digit stops the method with a message box before anything is sent. An empty string sends
    ''' "[00" alone.
    ''' </summary>
    Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
        Dim X As Byte

        Data = "[00"

        For X = 1 To Len(Serial)
            If Mid(Serial, X, 1) Like "[0-9]" Then
                Data = Data & Hex(Asc(Mid(Serial, X, 1)))
            Else
                MsgBox("Invalid Serial Number", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        Next
        Send(Data)
    End Sub

    ''' <summary>
    ''' Sends "[01", then decodes nine hex pairs from character 8 back into characters, the reverse
    ''' of SetSerialNumber's encoding: "3132" becomes "12". The text box is emptied first, so a
    ''' timeout leaves it blank.
    ''' </summary>
    Public Sub GetSerialNumber() Implements Control.GetSerialNumber
        Dim X As Byte

        SettingsSerialNumber.SerialNoText.Text = Nothing
        Data = "[01"

        Send(Data)

        If WaitForResponse(Camset.DefaultWait) Then
            For X = 0 To 8
                SettingsSerialNumber.SerialNoText.AppendText(Chr(Val("&H" & Mid(Response, 8 + (X * 2), 2))))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Alarm numbers map onto consecutive codes from 50, so alarm 1 is 50 and alarm 8 is 57;
    ''' SetupForm enables only positions 1 to 8. AlarmNo is a Byte, so 0 gives 49, the
    ''' PRIVACY_SET_WHOLE code.
    ''' </summary>
    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
        LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
    End Sub

    ''' <summary>
    ''' Shutter and gain settings append the value, as CharToHex text, to a fixed prefix. The method
    ''' then waits and ignores the result; the wait holds the caller until a reply completes or the
    ''' default wait passes.
    ''' </summary>
    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
        Data = "-01" & CharToHex(ShutterSpeed)
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
        Data = "-02" & CharToHex(Gain)
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    ''' <summary>
    ''' LearnWashPos, LearnAlarmPos and FindEndStops are each a single LearnPreset call.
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

    End Sub

    ''' <summary>
    ''' The relay data goes out as one CharToHex value after "u". SetupForm disables
    ''' SetAlarmRelaysButton.
    ''' </summary>
    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
        Data = "u" & CharToHex(RelayData)
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub RecalibrateNow() Implements Control.RecalibrateNow
        Data = "r8101041901FF"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait 51189 04FF FF
    End Sub

    ''' <summary>
    ''' Sends Inactivity, then Period, each as CharToHex text after "!". GetMicStatus reads the same
    ''' two values back from characters 22 to 25.
    ''' </summary>
    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
        Data = "!" & CharToHex(Inactivity) & CharToHex(Period)
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    ''' <summary>
    ''' Each soft-stop and non-dwell corner is stored by one learn call. SetupForm enables all four
    ''' buttons.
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

#End Region

#Region "Privacy Masking"

    ''' <summary>
    ''' Each privacy action is one learn of a code in the 35 to 49 block. No reply is awaited, so a
    ''' burst of calls is paced only by LearnPreset's Delay(50).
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
    ''' Passes two data bytes as preset numbers, each right after its marker code. That gives four
    ''' learn frames in a fixed order: marker 1, Byte1, marker 2, Byte2. Byte values up to 255 go
    ''' through, since LearnPreset has no range check.
    ''' </summary>
    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
        LearnPreset(PRIVACY_DATABYTE_1)
        LearnPreset(Byte1)
        LearnPreset(PRIVACY_DATABYTE_2)
        LearnPreset(Byte2)
    End Sub

#End Region

#Region "Caption Commands"
    ''' <summary>
    ''' Builds a caption frame: "y", the type, a four-character location, a two-character colour,
    ''' then one code per caption character, padded with space codes. Location and colour come from
    ''' the SettingsCaptions radios, each later If overriding an earlier one. Top-left and white are
    ''' the defaults when no radio is checked.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
        Dim CaptionTypeString As String
        Dim CaptionLocationString As String = "0000"
        Dim CaptionColourString As String = "00"
        Dim CaptionLength As String
        Dim LeftJustifyLength As String
        Dim x As Byte
        Dim CaptionHex As String
        Dim Colour As String = Nothing
        Dim CaptionText As String = "00"


        CaptionTypeString = CharToHex(CaptionType)

        ' Column for the middle positions, 12 minus half the length, so a six-character caption
        ' starts at 9. Odd lengths land on .5, which CInt rounds to even: five characters give
        ' 9.5, which rounds to 10.
        CaptionLength = CharToHex(CInt(12 - Len(Caption) / 2))
        ' Column for the right-hand positions, 24 minus the length, so six characters start at 18.
        LeftJustifyLength = CharToHex((24 - Len(Caption)))

        ' Rows 00, 05 and 0A select top, centre and bottom. Column 00 is used for the left
        ' positions.
        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Then CaptionLocationString = "0000"
        If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Then CaptionLocationString = "00" & CaptionLength
        If SettingsCaptions.CaptionLocationTopRightRadio.Checked Then CaptionLocationString = "00" & LeftJustifyLength
        If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Then CaptionLocationString = "0500"
        If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Then CaptionLocationString = "05" & CaptionLength
        If SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then CaptionLocationString = "05" & LeftJustifyLength
        If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then CaptionLocationString = "0A00"
        If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then CaptionLocationString = "0A" & CaptionLength
        If SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then CaptionLocationString = "0A" & LeftJustifyLength


        If SettingsCaptions.CaptionColourWhiteRadio.Checked Then CaptionColourString = "00"
        If SettingsCaptions.CaptionColourYellowRadio.Checked Then CaptionColourString = "01"
        If SettingsCaptions.CaptionColourPurpleRadio.Checked Then CaptionColourString = "02"
        If SettingsCaptions.CaptionColourRedRadio.Checked Then CaptionColourString = "03"
        If SettingsCaptions.CaptionColourCyanRadio.Checked Then CaptionColourString = "04"
        If SettingsCaptions.CaptionColourGreenRadio.Checked Then CaptionColourString = "05"
        If SettingsCaptions.CaptionColourBlueRadio.Checked Then CaptionColourString = "06"

        ' Character codes: A to Z become 0 to 25, and 1 to 9 become 30 to 38. The digit 0 and the
        ' listed punctuation use fixed hex text. Anything else becomes 1B, the space code.
        For x = 1 To Len(Caption)
            If Mid(Caption, x, 1) Like "[A-Z]" Then
                CaptionText = CharToHex(Asc(Mid(Caption, x, 1)) - 65)
            ElseIf Mid(Caption, x, 1) Like "[1-9]" Then
                CaptionText = CharToHex(Asc(Mid(Caption, x, 1)) - 19)
            Else
                Select Case Mid(Caption, x, 1)
                    Case "0"
                        CaptionText = "27"
                    Case " "
                        CaptionText = "1B"
                    Case "-"
                        CaptionText = "4F"
                    Case "/"
                        CaptionText = "4E"
                    Case "."
                        CaptionText = "4C"
                    Case ","
                        CaptionText = "4D"
                    Case ":"
                        CaptionText = "4A"
                    Case "'"
                        CaptionText = "4B"
                    Case "?"
                        CaptionText = "1C"
                    Case "!"
                        CaptionText = "1D"
                    Case "&"
                        CaptionText = "1A"
                    Case Else
                        CaptionText = "1B"
                End Select
            End If
            ' CaptionHex starts as Nothing, which string concatenation treats as empty.
            CaptionHex = CaptionHex + CaptionText
        Next

        ' Pads with space codes. Counting two text characters per code, a caption of n codes (n up
        ' to 20) gets 21 - n pads, so the frame carries 21 codes. Longer captions are sent as they
        ' are.
        For x = Len(CaptionHex) \ 2 To 20
            CaptionHex = CaptionHex & "1B"
        Next

        Data = "y" & CaptionTypeString & CaptionLocationString & CaptionColourString & CaptionHex
        Send(Data)
    End Sub

    ''' <summary>
    ''' Caption display and caption mode are each one fixed frame. SetupForm disables both buttons,
    ''' along with the rest of the captions tab.
    ''' </summary>
    Public Sub ToggleCaptions() Implements Control.ToggleCaptions
        Data = "q20"
        Send(Data)
    End Sub

    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
        Data = "q04"
        Send(Data)
    End Sub

    ''' <summary>
    ''' Sends the sector number, start and end, each as CharToHex text after "B".
    ''' </summary>
    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
        Data = "B" & CharToHex(SectorNo)
        Data = Data & CharToHex(SectorStart)
        Data = Data & CharToHex(SectorEnd)
        Send(Data)

    End Sub

#End Region

#Region "Sequence Setup Commands"

    ''' <summary>
    ''' Both methods send the same frame. The on-screen bit comes from
    ''' AuxQuickStart.OnScreenDataCheck, so the checkbox, not the method chosen, decides the state.
    ''' </summary>
    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
        ManualControl()
    End Sub

    Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
        ManualControl()
    End Sub


    Public Sub DisplayMenu() Implements Control.DisplayMenu

    End Sub

    Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis

    End Sub

#End Region

#Region "Fault Finding Commands"

#Region "Comms Testing"
    ''' <summary>
    ''' Pings the unit Reps times with "Y" and tallies each outcome. A reply that passes CheckCS is
    ''' a pass and one that fails is a fail. With no complete reply, the rep is a fail if any
    ''' characters arrived and a time-out if none did. The counts are rewritten to
    ''' CommsTestResultsText after every repetition.
    ''' </summary>
    Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
        Dim TestsPassed As Integer = 0
        Dim TestsFailed As Integer = 0
        Dim RepNumber, TestPassCount, TestFailedCount As Integer
        Dim TimeOutCount As Integer = 0
        TestPassCount = 0
        TestFailedCount = 9

        ' Cleared at the start so an earlier cancel does not stop this run. Once it is set, the
        ' remaining repetitions are skipped without sending.
        TestCancelled = False

        For RepNumber = 1 To Reps
            If Not TestCancelled Then
                Data = "Y"
                Send(Data)
                If WaitForResponse(Camset.DefaultWait) Then
                    If CheckCS(Response) Then
                        TestPassCount = TestPassCount + 1
                    Else
                        TestsFailed = TestsFailed + 1
                    End If
                Else
                    ' Len(Response) serves as a Boolean, with non-zero meaning true. A partial
                    ' reply left after the wait therefore counts as a fail rather than a time-out.
                    If Len(Response) Then
                        TestsFailed = TestsFailed + 1
                    Else
                        TimeOutCount = TimeOutCount + 1
                    End If
                End If
                CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(RepNumber, "") & vbCrLf
                CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(TestPassCount, "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(TestsFailed, "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOutCount, ""))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same loop as TestMicComms, but with a fixed "G" frame. A valid reply whose first payload
    ''' character (character 8) is "H" counts as a time-out; any other valid reply counts as a pass.
    ''' </summary>
    Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
        Dim TestsPassed As Integer = 0
        Dim TestsFailed As Integer = 0
        Dim RepNumber, TestPassCount, TestFailedCount As Integer
        Dim TimeOutCount As Integer = 0
        TestPassCount = 0
        TestFailedCount = 9

        TestCancelled = False

        For RepNumber = 1 To Reps
            If Not TestCancelled Then
                Data = "G3030000000"
                Send(Data)
                If WaitForResponse(Camset.DefaultWait) Then
                    If CheckCS(Response) Then
                        If Mid(Response, 8, 1) = "H" Then
                            TimeOutCount = TimeOutCount + 1
                        Else
                            TestPassCount = TestPassCount + 1
                        End If
                    Else
                        TestsFailed = TestsFailed + 1
                    End If
                Else
                    If Len(Response) Then
                        TestsFailed = TestsFailed + 1
                    Else
                        TimeOutCount = TimeOutCount + 1
                    End If
                End If
                CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(RepNumber, "") & vbCrLf
                CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(TestPassCount, "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(TestsFailed, "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOutCount, ""))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same loop, sending "H" with a fixed 1000 ms wait instead of Camset.DefaultWait. On a valid
    ''' reply, the byte at characters 18 and 19 is shown as eight alarm lines, with bit X giving
    ''' alarm X + 1. For example, 0x05 shows alarms 1 and 3 On and the rest Off.
    ''' </summary>
    Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
        Dim X As Byte
        Dim TestsPassed As Integer = 0
        Dim TestsFailed As Integer = 0
        Dim RepNumber, TestPassCount As Integer
        Dim TestFailedCount As Integer
        Dim TimeOutCount As Integer = 0
        Dim AlarmStatus As Byte

        TestPassCount = 0
        TestFailedCount = 20

        TestCancelled = False

        For RepNumber = 1 To Reps
            If Not TestCancelled Then
                Data = "H"
                Send(Data)

                If WaitForResponse(1000) Then
                    If CheckCS(Response) Then
                        TestPassCount = TestPassCount + 1
                        AlarmStatus = Val("&H" & Mid(Response, 18, 2))
                        ' CommsTestResults2Text is emptied on each valid reply, so it shows only
                        ' the latest alarm state.
                        CommsTesting.CommsTestResults2Text.Text = Nothing
                        For X = 0 To 7
                            If (AlarmStatus And (2 ^ X)) = 0 Then
                                CommsTesting.CommsTestResults2Text.AppendText("Alarm " & (Format(X + 1, "")) & " : Off" & vbCrLf)
                            Else
                                CommsTesting.CommsTestResults2Text.AppendText("Alarm " & (Format(X + 1, "")) & " : On" & vbCrLf)
                            End If
                        Next
                    Else
                        TestsFailed = TestsFailed + 1
                    End If

                Else
                    If Len(Response) Then
                        TestsFailed = TestsFailed + 1
                    Else
                        TimeOutCount = TimeOutCount + 1
                    End If

                End If
                CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(RepNumber, "") & vbCrLf
                CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(TestPassCount, "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(TestsFailed, "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOutCount, ""))
            End If
        Next
    End Sub

    Public Sub CancelCommsTest() Implements Control.CancelCommsTest
        TestCancelled = True
    End Sub

    ''' <summary>
    ''' Scans addresses 1 to 254 by writing each one into Camset.CurrentAddress, which Send reads,
    ''' and sending "Y". Each reply adds the address and ten characters from character 8 to
    ''' CommsTestResults2Text. CurrentAddress is left at the last address tried (254 after a full
    ''' scan), and later commands go there.
    ''' </summary>
    Public Sub DetectMics() Implements Control.DetectMics
        Dim X As Integer
        TestCancelled = False
        For X = 1 To 254
            If Not TestCancelled Then
                Data = "Y"
                Camset.CurrentAddress.Text = Format(X, "")
                Send(Data)
                If WaitForResponse(Camset.DefaultWait) Then
                    CommsTesting.CommsTestResults2Text.AppendText("Addr " & Format(X, "") & " :: " & Mid(Response, 8, 10) & vbCrLf)

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matrix alarm frames are "l01", the alarm as CharToHex text, and four zeros.
    ''' DisableMatrixAlarm sends the same layout with zeros throughout.
    ''' </summary>
    Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
        Data = "l01" & CharToHex(Alarm) & "0000"
        Send(Data)
    End Sub

    Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
        Data = "l01000000"
        Send(Data)
    End Sub

    ''' <summary>
    ''' The channel goes last, after "l020000".
    ''' </summary>
    Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
        Data = "l020000" & CharToHex(Channel)
        Send(Data)
    End Sub
#End Region
#End Region

#Region "PTZ Commands"

#Region "Presets/Tour Commands"

    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
        'Does not exist on MIC-400

    End Sub

    ''' <summary>
    ''' Only one sequence exists here, so TourNumber is ignored. The run code is gone to, not
    ''' learned.
    ''' </summary>
    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
        GotoPreset(SEQUENCE_RUN)

    End Sub

    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
        'Does not exist on MIC-400

    End Sub

    ''' <summary>
    ''' Learns SEQUENCE_CLEAR twice in a row, each frame preceded by LearnPreset's delay. TourNumber
    ''' is ignored.
    ''' </summary>
    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
        LearnPreset(SEQUENCE_CLEAR)
        LearnPreset(SEQUENCE_CLEAR)
    End Sub

    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
        'does Not exist on MIC-400
    End Sub

    ''' <summary>
    ''' Adds a step as four learns: step marker, preset, dwell marker, dwell. TourNumber and Speed
    ''' are ignored, and SetupForm disables the speed box.
    ''' </summary>
    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
        LearnPreset(SEQUENCE_LEARN_STEP)
        LearnPreset(PresetNumber)
        LearnPreset(SEQUENCE_SET_DWELL)
        ' Dwell / 10 is a Double converted to the Integer parameter with round-to-even. For
        ' example, 30 gives 3, 25 gives 2 and 35 gives 4.
        LearnPreset(Dwell / 10)
    End Sub

    ''' <summary>
    ''' Learns SET_ADDRESS_BYTE twice, then the new address, and returns True once all three are
    ''' sent. It returns False only when the user cancels the zero-address prompt.
    ''' Camset.CurrentAddress is not changed, so Send keeps addressing the old number until that
    ''' field is updated.
    ''' </summary>
    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
        ChangeAddress = False
        ' This local hides the Response field within this function.
        Dim Response As MsgBoxResult


        If NewAddress = 0 Then
            Response = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
            If Response = MsgBoxResult.Cancel Then
                Exit Function
            End If
        End If
        ' Any value above 254 is replaced by 1, both in the value and in MicSettings.NewAddress.
        ' 254 is also the top of the range that DetectMics scans.
        If NewAddress > 254 Then

            NewAddress = 1
            MicSettings.NewAddress.Text = 1
            MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
        End If

        LearnPreset(SET_ADDRESS_BYTE)
        LearnPreset(SET_ADDRESS_BYTE)
        LearnPreset(NewAddress)

        ChangeAddress = True

    End Function

#End Region

#Region "Menu Setup Commands"


    ''' <summary>
    ''' Reset and factory defaults share the "W" frame with different fixed values. No reply is
    ''' awaited.
    ''' </summary>
    Public Sub ResetMic() Implements Control.ResetMic
        Data = "WFF"
        Send(Data)
        'wait 7F 81 FF
    End Sub

    Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
        Data = "W80"
        Send(Data)
        'wait 7F 81 FF
    End Sub

    ''' <summary>
    ''' Only the exact text "Toggle 9600/4800" does anything, and it learns TOGGLE_BAUD. Protocol is
    ''' ignored, and SetupForm disables the protocol list.
    ''' </summary>
    Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
        If BaudRate = "Toggle 9600/4800" Then
            LearnPreset(TOGGLE_BAUD)
        End If
    End Sub


    ''' <summary>
    ''' Copies the unit's memory to a text file. "^000000" asks for the record count, returned as
    ''' four hex digits at character 8. Records are then read ten at a time with "^01", the start as
    ''' IntToHex text and the count as CharToHex text. Each record is written as a line of address,
    ''' comma and two value characters. A count of 25 is fetched as 10, 10 and 5.
    ''' </summary>
    Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
        Dim ReceiveCount As Integer
        Dim TotalAdd As Integer
        Dim StartAdd As Integer
        Dim AddCount As Integer
        Dim StreamWriter As IO.StreamWriter

        Data = "^000000"
        Send(Data)

        If WaitForResponse(Camset.DefaultWait) Then
            TotalAdd = Val("&H" & Mid(Response, 8, 4))
            StartAdd = 0
            EEPROMCopier.EEPROMCopierProgress.Maximum = TotalAdd
            EEPROMCopier.EEPROMCopierProgress.Value = 0
        Else
            MsgBox("Did not receive response, check comms connections", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If

        ' The file is opened only after the count arrives, and it is overwritten, not appended. A
        ' failed first query leaves any existing file untouched; a count of 0 leaves it empty.
        StreamWriter = New IO.StreamWriter(Filename, False)

        Dim ResponseCount As Integer = 0
        Do Until TotalAdd <= 0
            ' Data is rebuilt only when the retry counter is zero. After a failed wait, the same
            ' frame is sent again for the same addresses.
            If ResponseCount = 0 Then
                If TotalAdd > 10 Then
                    AddCount = 10
                Else
                    AddCount = TotalAdd
                End If
                Data = "^01" & IntToHex(StartAdd) & CharToHex(AddCount)
            End If
            Send(Data)
            If WaitForResponse(500) Then
                For ReceiveCount = 0 To AddCount - 1
                    ' Value n of a block sits at characters 8 + 2n and 9 + 2n. UploadEEPROM reads
                    ' the address from the first four characters of a line and the value from
                    ' characters 6 and 7, so this line layout must stay in step with that parser.
                    StreamWriter.WriteLine(IntToHex(StartAdd + ReceiveCount) & "," & Mid(Response, (ReceiveCount * 2) + 8, 2))
                Next
                StartAdd = StartAdd + AddCount
                TotalAdd = TotalAdd - AddCount
                ' Progress is shown as records done: the maximum minus the records still left.
                EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - TotalAdd
                ResponseCount = 0
            Else
                ' Each failed wait adds a Camset.Delay(500) before the retry. The sixth
                ' consecutive failure closes the file, keeping the records written so far, and
                ' gives up.
                ResponseCount = ResponseCount + 1
                Camset.Delay(500)
                If ResponseCount > 5 Then
                    MsgBox("Did not receive response, check comms connections", MsgBoxStyle.OkOnly, "Info")
                    StreamWriter.Close()
                    Exit Sub
                End If
            End If
        Loop

        StreamWriter.Close()
    End Sub


    ''' <summary>
    ''' Writes a file made by DownloadEEPROM back to the unit. A first pass counts the lines for the
    ''' progress bar. Blocks of up to ten values are then sent with "^02", the start address and the
    ''' count, followed by the two value characters from each line.
    ''' </summary>
    Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
        Dim StreamReader As IO.StreamReader
        Dim Records As Integer
        Dim AddCount As Integer
        Dim ReceiveCount As Integer
        Dim ResponseText As String
        Dim StartAdd As Integer = 0
        Dim ResponseCount As Integer = 0

        'Count number of records first
        StreamReader = New IO.StreamReader(Filename, False)
        ' Comparing a string to Nothing with = treats Nothing as empty, so counting stops at the
        ' first blank line as well as at the end of the file. Only the lines before that point are
        ' sent.
        Do Until StreamReader.ReadLine = Nothing
            Records = Records + 1
        Loop
        StreamReader.Close()

        EEPROMCopier.EEPROMCopierProgress.Maximum = Records
        EEPROMCopier.EEPROMCopierProgress.Value = 0

        ' Reopened so reading starts again from the first line. The False argument turns off
        ' byte-order-mark detection.
        StreamReader = New IO.StreamReader(Filename, False)

        Do Until Records <= 0
            If ResponseCount = 0 Then
                If Records > 10 Then
                    AddCount = 10
                Else
                    AddCount = Records
                End If
                Data = "^02" & IntToHex(StartAdd) & CharToHex(AddCount)
                For ReceiveCount = 0 To AddCount - 1
                    ResponseText = StreamReader.ReadLine
                    ' Each line's address (its first four characters, read as hex) must equal
                    ' StartAdd plus the line's position in the block. The file must therefore run
                    ' in order from address 0 without gaps, and the first mismatch stops the
                    ' upload with a message.
                    If StartAdd + ReceiveCount = Val("&H" & Mid(ResponseText, 1, 4)) Then
                        Data = Data & Mid(ResponseText, 6, 2)
                    Else
                        MsgBox("File Contains Errors", MsgBoxStyle.OkOnly, "Error")
                        StreamReader.Close()
                        Exit Sub
                    End If
                Next
            End If
            Send(Data)
            If WaitForResponse(500) Then
                ' A "0" as the first payload character accepts the block. Anything else counts as
                ' a retry, and the same frame is resent at once, without the delay used after a
                ' timeout. Six consecutive rejections or timeouts, in any mix, stop the upload.
                If Mid(Response, 8, 1) = "0" Then
                    StartAdd = StartAdd + AddCount
                    Records = Records - AddCount
                    EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - Records
                    ResponseCount = 0
                Else
                    ResponseCount = ResponseCount + 1
                    If ResponseCount > 5 Then
                        MsgBox("Mic reporting errors", MsgBoxStyle.OkOnly, "Info")
                        StreamReader.Close()
                        Exit Sub
                    End If

                End If
            Else
                ResponseCount = ResponseCount + 1
                Camset.Delay(500)
                If ResponseCount > 5 Then
                    MsgBox("Did not receive response, check comms connections", MsgBoxStyle.OkOnly, "Info")
                    StreamReader.Close()
                    Exit Sub
                End If

            End If
        Loop
        StreamReader.Close()

    End Sub

#End Region

#Region "Thermal Mic Commands"
    ''' <summary>
    ''' The thermal methods share one pattern: a fixed "+" frame is sent, then WaitForResponse runs
    ''' with its result ignored. That holds the caller until a reply completes or Camset.DefaultWait
    ''' passes.
    ''' </summary>
    Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
        Data = "+790000"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +79 | 00 00
    End Sub

    Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
        Data = "+790001"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +79 | 00 00
    End Sub

    Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
        Data = "+0A0000"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +0A | 00 00
    End Sub

    Public Sub ThermalLowGain() Implements Control.ThermalLowGain
        Data = "+0A0001"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +0A | 00 00
    End Sub

    Public Sub ThermalHighGain() Implements Control.ThermalHighGain
        Data = "+0A0002"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +0A | 00 00
    End Sub

    Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
        Data = "+110003"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00
    End Sub

    Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
        Data = "+110000"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00
    End Sub

    Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
        Data = "+0B0001"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
        Data = "+0B0000"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
        Data = "+130000"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00
    End Sub

    Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
        Data = "+130005"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00
    End Sub

    Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
        Data = "+130001"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00 
    End Sub

    Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
        Data = "+130002"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00
    End Sub

    Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
        Data = "+130003"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00
    End Sub

    Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
        Data = "+130006"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +11 | 00 00
    End Sub

    Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
        Data = "+100000"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
        Data = "+100001"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
        Data = "+100002"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
        Data = "+100005"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
        Data = "+100006"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
        Data = "+100008"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
        Data = "+100009"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
        Data = "+10000A"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
        Data = "+100007"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
        Data = "+100004"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
        Data = "+100003"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

    ''' <summary>
    ''' Contrast goes out as CharToHex text after "+1400".
    ''' </summary>
    Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
        Data = "+1400" & CharToHex(Contrast)
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +15 | 00 00
    End Sub

    ''' <summary>
    ''' Brightness and the FFC period use IntToHex instead of CharToHex.
    ''' </summary>
    Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
        Data = "+15" & IntToHex(Brightness)
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +15 | 00 00
    End Sub

    Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
        Data = "+0C"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait +0C | 00 00
    End Sub

    Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
        Data = "+0D" & IntToHex(FFCPeriod)
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
    End Sub

#End Region

#Region "General Commands"

    ''' <summary>
    ''' Turns text made of two-digit hex bytes into a frame. Digits collect until any other
    ''' character, which ends the byte. Each byte must have exactly two digits and lie between 21
    ''' and 126, which are decimal, so 0x15 to 0x7E. "59" sends "Y", the ping TestMicComms uses, and
    ''' "7E 30 31" sends "~01". Any bad byte shows a message and nothing is sent.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
        Dim X As Integer
        Dim TempString As String = Nothing

        Data = Nothing

        For X = 1 To Len(Command)
            If IsNumeric(Mid(Command, X, 1)) Or Mid(Command, X, 1) Like "[A-F]" Then
                TempString = TempString + Mid(Command, X, 1)
            Else
                ' A separator must follow exactly two digits, so a leading separator or two
                ' separators in a row are rejected.
                If Len(TempString) <> 2 Then
                    MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub
                End If
                If (Val("&H" & TempString) >= 21 And Val("&H" & TempString) <= 126) Then
                    Data = Data & Chr(Val("&H" & TempString))
                    TempString = Nothing
                Else
                    MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub
                End If
            End If
        Next

        ' The final byte has no separator after it and is checked here. Send runs only when every
        ' byte has passed.
        If Len(TempString) <> 2 Then
            MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If
        If (Val("&H" & TempString) >= 21 And Val("&H" & TempString) <= 126) Then
            Data = Data & Chr(Val("&H" & TempString))
            TempString = Nothing
            Send(Data)
        Else
            MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Configures the shared forms for this unit. It opens the port at 4800 baud, no parity, 8 data
    ''' bits and one stop bit, then enables or disables controls to match which methods here send
    ''' frames. Controls for methods that send nothing here, such as WashWipeOn, DigitalZoomOn,
    ''' AutoFlipOn and SetAutoHomeTime, are disabled.
    ''' </summary>
    Public Sub SetupForm() Implements Control.SetupForm

        ' EnableListChanges stays False for the whole method and is set back as the last step.
        ' Code that watches this flag sees the baud list below repopulated while it is off.
        Camset.EnableListChanges = False

        ' 4800 matches the item selected in CamsetBaudRateList further down.
        Camset.SetupCommPort(4800, IO.Ports.Parity.None, 8, 1)

        Camset.ConfigureMicCommsButton.Enabled = True

        ' The soft-stop and non-dwell buttons correspond to SSTopLeft, NDZTopLeft and their
        ' partners, which learn the corner codes.
        SettingsControl.SSBottomRightButton.Enabled = True
        SettingsControl.SSTopLeftButton.Enabled = True
        SettingsControl.ClearSoftStopsButton.Enabled = True
        SettingsControl.ClearNonDwellButton.Enabled = True
        SettingsControl.NDZBottomRightButton.Enabled = True
        SettingsControl.NDZTopLeftButton.Enabled = True


        ' Preset tour controls are off, matching StartPresetTour and ProgramPresetTour sending
        ' nothing. Pattern tour controls stay on, with the speed box disabled because
        ' InsertPatternPoint ignores speed.
        PresetsTours.StartTourButton.Enabled = False
        PresetsTours.PresetTourNumberText.Enabled = False


        PresetsTours.TourMethod2DwellText.Enabled = True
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

        ' All three wiring modes can be selected. TwoWire decides whether WaitForResponse collects
        ' replies at all.
        CamsetSettings.TwoWire.Enabled = True
        CamsetSettings.HalfDuplex.Enabled = True
        CamsetSettings.FourWire.Enabled = True

        AuxQuickStart.MenuButton.Enabled = False

        ' Enable PTZ Controls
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
        ' Menu Buttons
        Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
        Camset.ShowBootMessageToolStripMenuItem.Enabled = False
        Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
        Camset.ResetMICToolStripMenuItem.Enabled = False


        ' Change address is allowed
        MicSettings.NewAddress.Enabled = True
        Camset.CurrentAddress.Enabled = True


        Camset.SiteText.Visible = False
        Camset.SiteLabel.Visible = False

        ' The baud list is refilled with the two rates and set to 4800, the rate SetupCommPort
        ' used above.
        Camset.CamsetBaudRateList.Enabled = True
        Camset.CamsetBaudRateList.Items.Clear()
        Camset.CamsetBaudRateList.Items.Add("4800")
        Camset.CamsetBaudRateList.Items.Add("9600")
        Camset.CamsetBaudRateList.SelectedItem = "4800"
        PresetsTours.PlayTourButton.Enabled = True
        PresetsTours.PatternTourNumberText.Enabled = False

        MicSettings.MicProtocolList.Enabled = False


        AuxQuickStart.AuxValueText.Enabled = False
        AuxQuickStart.AuxOnButton.Enabled = False
        AuxQuickStart.AuxOffButton.Enabled = False


        'Disable Recalibrate
        SettingsCamera.ApplyLensRecalButton.Enabled = False
        ' Lens recalibration controls are disabled here; RecalibrateNow and SetLensRecal still
        ' build frames when called.
        SettingsCamera.LensRecalPeriodText.Enabled = False
        SettingsCamera.LensRecalInactivityText.Enabled = False
        SettingsCamera.RecalibrateNowButton.Enabled = False

        ' Set Pan / Tilt reverse and Image Flip to Toggle

        SettingsControl.PanReverseOffRadio.Enabled = True
        ' Pan reverse, tilt reverse and image flip each show one radio labelled "Toggle" with the
        ' Off radio hidden, since only the On methods send a code.
        SettingsControl.PanReverseOnRadio.Enabled = True
        SettingsControl.PanReverseOnRadio.Text = "Toggle"
        SettingsControl.PanReverseOffRadio.Visible = False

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
        ' Wash-wipe, digital zoom, auto flip and e-flip radios are disabled, matching On and Off
        ' methods that send nothing here. Camera power, max gain and min shutter are disabled as
        ' well.
        SettingsControl.WashwipeOffRadio.Enabled = False
        SettingsControl.WashwipeOnRadio.Enabled = False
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

        ' Disable Load factory defaults
        DefaultLoader.LoadFactoryDefaults.Enabled = False

        ' Enable basic Mic setup commands
        SettingsControl.FindEndStopsButton.Enabled = True
        SettingsAlarm.LearnAlarmPosButton.Enabled = True
        SettingsControl.LearnWashPosButton.Enabled = False
        ' Multi-alarm positions 1 to 8 are enabled and 9 to 12 disabled, matching codes 50 to 57
        ' from LearnMultiAlarmPos.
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
        ' Relay and re-arm radios are disabled, but GetMicStatus still sets them from its reply.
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

        ' Auto home commands
        SettingsControl.AutoHomeOffRadio.Enabled = True
        ' Auto-home offers off, tour and preset. The pattern option and the time fields are off,
        ' matching SetAutoHomePattern and SetAutoHomeTime sending nothing.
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

        ' Disable Self Diagnosis Commands
        MotorTestMain.MotorTestClearButton.Enabled = False
        ' Motor test and rotation analyser controls are all disabled. The auto mode radio is
        ' checked before it is disabled, so it still shows a defined choice.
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
        'RotationAnalyser
        RotationAnalyser.TestModeAutoRadio.Checked = True
        RotationAnalyser.TestModeAutoRadio.Enabled = False
        RotationAnalyser.TestModeManualRadio.Enabled = False
        RotationAnalyser.RotationAnalyserStart.Enabled = False
        RotationAnalyser.RotationAnalyserStop.Enabled = False
        'Captions tab
        SettingsCaptions.ToggleCaptionModeButton.Enabled = False
        ' The whole captions tab is disabled, including the controls that SetCaptions reads for
        ' location and colour.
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


        ' Privacy Masking
        Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = True
        ' Privacy 3 calibration, direct privacy commands and mask buttons are enabled. Every
        ' Privacy 4 control below is disabled, matching Privacy4 methods that send nothing.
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
        ' Disable Privacy 4 Commands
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

        ' Disable Priavcy zone copying commands.
        SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False
        SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False
        SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False

        ' Disable comms testing commands
        CommsTesting.CancelCommsTestButton.Enabled = False
        CommsTesting.CommsTestResults2Text.Enabled = False
        CommsTesting.DetectAllMicsButton.Enabled = False

        ' Disable comms test button
        CommsTesting.CommsTestResultsText.Enabled = False
        CommsTesting.CommsTestButton.Enabled = False
        CommsTesting.AlarmCommsTestRadio.Enabled = False
        CommsTesting.CamCommsTestRadio.Enabled = False
        CommsTesting.MicCommsTestRadio.Enabled = False
        CommsTesting.CommsTestRepsText.Enabled = False

        ' Enable data logging Functions
        DataMonitor.TimeStampCheck.Enabled = True
        DataMonitor.DisplayASCIICheck.Enabled = True
        DataMonitor.CommsTimeCheck.Enabled = True
        DataMonitor.ClearCommsButton.Enabled = True
        DataMonitor.SaveCommsButton.Enabled = True
        DataMonitor.LogCommsCheck.Enabled = True
        DataMonitor.LineBreakAfterCharacterText.Enabled = True
        DataMonitor.LineBreakBeforeCharacterText.Enabled = True

        ' Enable Direct Command Function
        DirectCommand.SendDirectCommandButton.Enabled = True
        ' The data monitor and direct command controls stay enabled, so SendDirectCommand remains
        ' available for arbitrary frames.
        DirectCommand.DirectCommandtext.Enabled = True

        ' Disable Read data 
        TemperatureTimers.ClearStatsButton.Enabled = False

        ' Disable serial Number commands
        SettingsSerialNumber.ReadSerialNoButton.Enabled = False
        SettingsSerialNumber.ApplySerialNoButton.Enabled = False
        SettingsSerialNumber.SerialNoText.Enabled = False

        ' Disable EEPROM commands
        EEPROMCopier.UploadEEPROMButton.Enabled = False
        EEPROMCopier.DownloadEEPROMButton.Enabled = False


        ' Disable IR Timers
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

        ' Disable Remap AUX commands 
        ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = False
        ReMapPelcoAux.ReMapAuxSetButton.Enabled = False
        ReMapPelcoAux.ReMapAuxFunctionList.Enabled = False
        ReMapPelcoAux.ReMapAuxNumberList.Enabled = False


        ' Enable Brushed Motor Parameter Change Commands
        BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
        ' Motor parameter controls are enabled. BrushedMotorParameter sends each value through the
        ' MOTOR_PARAM marker codes.
        BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
        BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
        BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
        BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
        BrushedMotorParams.BrushedParamsSetButton.Enabled = True
        BrushedMotorParams.BrushedParamsValueText.Enabled = True

        'Disable Thermal Commands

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
        ' Restored last, after every list change above.
        Camset.EnableListChanges = True


    End Sub
#End Region

#Region "Misc Commands"

    ''' <summary>
    ''' Reads the unit's settings with "]" and mirrors them into the settings forms. The payload,
    ''' characters 8 through the third-last, must be longer than two characters; otherwise the user
    ''' is told the feature is not supported. Values are read as hex pairs at fixed offsets: status
    ''' bytes at 8, 10 and 12, shutter at 16, gain at 18, relays at 20, lens recalibration at 22 and
    ''' 24, and the home time as four digits at 26.
    ''' </summary>
    Public Sub GetMicStatus() Implements Control.GetMicStatus
        Data = "]"
        Send(Data)
        If WaitForResponse(Camset.DefaultWait) Then
            If Len(Mid(Response, 8, Len(Response) - 9)) > 2 Then

                ' Each bit sets its control either way, so every control is refreshed. For radio
                ' pairs, the Off radio is checked explicitly when the bit is clear.
                Dim StatusByte As Byte = Val("&H" & Mid(Response, 8, 2))
                If StatusByte And &H1 Then
                    AuxQuickStart.AutoIrisRadio.Checked = True
                Else
                    AuxQuickStart.AutoIrisRadio.Checked = False
                End If
                If StatusByte And &H2 Then
                    AuxQuickStart.AutoFocusRadio.Checked = True
                Else
                    AuxQuickStart.AutoFocusRadio.Checked = False
                End If
                If StatusByte And &H4 Then
                    AuxQuickStart.PTZScaleCheck.Checked = True
                Else
                    AuxQuickStart.PTZScaleCheck.Checked = False
                End If
                If StatusByte And GET_MIC_SETTINGS_PAN_REVERSE Then
                    SettingsControl.PanReverseOnRadio.Checked = True
                Else
                    SettingsControl.PanReverseOffRadio.Checked = True
                End If
                If StatusByte And GET_MIC_SETTINGS_TILT_REVERSE Then
                    SettingsControl.TiltReverseOnRadio.Checked = True
                Else
                    SettingsControl.TiltReverseOffRadio.Checked = True
                End If
                If StatusByte And GET_MIC_SETTINGS_IMAGE_FLIP Then
                    SettingsControl.ImageFlipOnRadio.Checked = True
                Else
                    SettingsControl.ImageFlipOffRadio.Checked = True
                End If
                If StatusByte And GET_MIC_SETTINGS_WASHWIPE Then
                    SettingsControl.WashwipeOnRadio.Checked = True
                Else
                    SettingsControl.WashwipeOffRadio.Checked = True
                End If
                If StatusByte And GET_MIC_SETTINGS_AUTO_ALARM Then
                    SettingsAlarm.AutoAlarmOnRadio.Checked = True
                Else
                    SettingsAlarm.AutoAlarmOffRadio.Checked = True
                End If

                StatusByte = Val("&H" & Mid(Response, 10, 2))
                If StatusByte And GET_MIC_SETTINGS_MULTI_ALARM Then
                    SettingsAlarm.MultiAlarmOnRadio.Checked = True
                Else
                    SettingsAlarm.MultiAlarmOffRadio.Checked = True
                End If
                If StatusByte And GET_MIC_SETTINGS_PHOTOCELL Then
                    SettingsIRLowlight.PhotocellIROnRadio.Checked = True
                Else
                    SettingsIRLowlight.PhotocellIROffRadio.Checked = True
                End If

                If StatusByte And GET_MIC_SETTINGS_CAMERA_PWR_ON Then
                    SettingsCamera.CameraPowerOnRadio.Checked = True
                Else
                    SettingsCamera.CameraPowerOffRadio.Checked = True
                End If

                If StatusByte And GET_MIC_SETTINGS_DIGITAL_ZOOM Then
                    SettingsCamera.DigitalZoomOnRadio.Checked = True
                Else
                    SettingsCamera.DigitalZoomOffRadio.Checked = True
                End If

                If StatusByte And GET_MIC_SETTINGS_AUTOFLIP Then
                    SettingsControl.AutoFlipOnRadio.Checked = True
                Else
                    SettingsControl.AutoFlipOffRadio.Checked = True
                End If
                If StatusByte And GET_MIC_SETTINGS_AUTO_IR Then
                    SettingsIRLowlight.AutoIROnRadio.Checked = True
                Else
                    SettingsIRLowlight.AutoIROffRadio.Checked = True
                End If
                If StatusByte And GET_MIC_SETTINGS_AUTO_LOWLIGHT Then
                    SettingsIRLowlight.AutoLowlightOnRadio.Checked = True
                Else
                    SettingsIRLowlight.AutoLowlightOffRadio.Checked = True
                End If
                ' Auto-home: bit 0x80 of the second byte turns it on, and bit 0x01 of the third
                ' byte then picks preset over tour. When 0x80 is clear, the third byte is ignored.
                If StatusByte And GET_MIC_SETTINGS_AUTOHOME Then
                    If Val("&H" & Mid(Response, 12, 2)) And GET_MIC_SETTINGS_HOME_TO_PRESET Then
                        SettingsControl.HomeToPresetRadio.Checked = True
                    Else
                        SettingsControl.HomeToTourRadio.Checked = True
                    End If
                Else
                    SettingsControl.AutoHomeOffRadio.Checked = True
                End If

                ' List values start at 2, so a value of 5 selects index 3. Values below 2 clear
                ' the list text instead.
                If Val("&H" & Mid(Response, 16, 2)) >= 2 Then
                    SettingsIRLowlight.MinShutterList.SelectedIndex = Val("&H" & Mid(Response, 16, 2)) - 2
                Else
                    SettingsIRLowlight.MinShutterList.Text = Nothing
                End If

                If Val("&H" & Mid(Response, 18, 2)) >= 2 Then
                    SettingsIRLowlight.MaxGainList.SelectedIndex = Val("&H" & Mid(Response, 18, 2)) - 2
                Else
                    SettingsIRLowlight.MaxGainList.Text = Nothing
                End If

                ' Relay byte: bits 0x01 and 0x02 pick normally open over closed for each relay,
                ' bits 0x04 and 0x08 narrow each relay's alarm range, and bits 0x10 and 0x20 set
                ' the re-arm time.
                StatusByte = Val("&H" & Mid(Response, 20, 2))
                If StatusByte And &H1 Then
                    SettingsAlarm.Relay1NormOpenRadio.Checked = True
                Else
                    SettingsAlarm.Relay1NormClosedRadio.Checked = True
                End If
                If StatusByte And &H2 Then
                    SettingsAlarm.Relay2NormOpenRadio.Checked = True
                Else
                    SettingsAlarm.Relay2NormClosedRadio.Checked = True
                End If
                If StatusByte And &H4 Then
                    SettingsAlarm.Relay1Alarms1to4Radio.Checked = True
                Else
                    SettingsAlarm.Relay1Alarms1to8Radio.Checked = True
                End If
                If StatusByte And &H8 Then
                    SettingsAlarm.Relay2Alarms5to8Radio.Checked = True
                Else
                    SettingsAlarm.Relay2Alarms1to8Radio.Checked = True
                End If

                ' Re-arm starts at 1, and each later check overrides it: 0x10 gives 5 and 0x20
                ' gives 10. With both bits set, it passes through 5 and 10 and ends on 60.
                SettingsAlarm.ReArm1Radio.Checked = True
                If StatusByte And &H10 Then

                    SettingsAlarm.ReArm5Radio.Checked = True

                End If
                If StatusByte And &H20 Then
                    SettingsAlarm.ReArm10Radio.Checked = True
                End If
                If (StatusByte And &H30) = &H30 Then SettingsAlarm.ReArm60Radio.Checked = True

                ' Lens recalibration values are shown in decimal; they are the same pair
                ' SetLensRecal sends.
                SettingsCamera.LensRecalInactivityText.Text = Val("&H" & Mid(Response, 22, 2))
                SettingsCamera.LensRecalPeriodText.Text = Val("&H" & Mid(Response, 24, 2))

                ' The home time is four hex digits of seconds, shown as minutes and seconds. For
                ' example, 0x0096 is 150, shown as 2 and 30.
                SettingsControl.HomeMinutesText.Text = Format(Val("&H" & Mid(Response, 26, 4)) \ 60, "")
                SettingsControl.HomeSecondsText.Text = Format(Val("&H" & Mid(Response, 26, 4)) Mod 60, "")

            Else
                MsgBox("This Mic does not support this feature", MsgBoxStyle.OkOnly, "Info")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each auto-home mode is a single learn of one of the codes 103 to 105.
    ''' </summary>
    Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
        LearnPreset(AUTOHOME_PRESET1_PRESET)
    End Sub

    Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
        LearnPreset(AUTOHOME_SEQUENCE_PRESET)
    End Sub

    Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
        'Does not exist on MIC-400
    End Sub

    Public Sub AutoHomeOff() Implements Control.AutoHomeOff
        LearnPreset(AUTOHOME_OFF_PRESET)
    End Sub

    Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
        'Does not exist on MIC-400
    End Sub

    Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
        'Does not exist on MIC-400
    End Sub

#End Region

#Region "Sony Set"

    ''' <summary>
    ''' Stores one command for a preset: "C", the preset and command numbers as CharToHex text,
    ''' CommandData inserted exactly as given, and "FF". The result of the wait is ignored.
    ''' </summary>
    Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
        Data = "C"
        Data = Data & CharToHex(PresetNumber)
        Data = Data & CharToHex(CommandNumber)
        Data = Data & CommandData
        Data = Data & "FF"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        'wait 00
    End Sub

    ''' <summary>
    ''' Asks with "E" and the same two numbers. It returns the payload with the seven header
    ''' characters and two trailing characters removed, or Nothing when no reply arrives.
    ''' </summary>
    Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
        ReadSonySetCommand = Nothing
        Data = "E"
        Data = Data & CharToHex(PresetNumber)
        Data = Data & CharToHex(CommandNumber)
        Send(Data)
        If WaitForResponse(Camset.DefaultWait) Then
            ReadSonySetCommand = Mid(Response, 8, Len(Response) - 9)
        End If
        'e11FF
        'wait 10015000
    End Function

    Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
        'does not exist on MIC-400
    End Sub

#End Region

#Region "Panasonic Menu Commands"

    Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
    End Sub

    Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter

    End Sub

    Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
    End Sub

    Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
    End Sub

    Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
    End Sub

    Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
    End Sub

#End Region

#Region "Privacy 3/4 Commands"
#Region "Privacy 4 Commands"

    Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount

    End Function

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

#End Region

#Region "Privacy 3 Commands"


#End Region

#End Region

#Region "Illumination Controls"

    ''' <summary>
    ''' IR illumination is switched by learning one of two codes.
    ''' </summary>
    Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
        LearnPreset(IR_ILLUMINATION_ON_PRESET)
    End Sub

    Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
        LearnPreset(IR_ILLUMINATION_OFF_PRESET)
    End Sub

#End Region


#Region "Privacy 3 Configuration Commands"

    ''' <summary>
    ''' Each privacy configuration sends two PrivacyCommand pairs, eight learns in all, each
    ''' preceded by LearnPreset's delay. The pairs vary by mount style, and Canted and InvertedIR
    ''' send identical pairs.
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

    Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
        PrivacyCommand(&H50, &H3)
        PrivacyCommand(&H8, &H7)
    End Sub


#End Region

    Public Sub EFlipOn() Implements Control.EFlipOn
        'does not exist on Mic-400
    End Sub

    Public Sub EFlipOff() Implements Control.EFlipOff
        'does not exist on Mic-400
    End Sub

    Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand
        'does not exist on Mic-400
    End Sub

    ''' <summary>
    ''' Uses the same marker-then-value pattern as PrivacyCommand, with the motor parameter markers.
    ''' The parameter and the value are both sent as preset numbers.
    ''' </summary>
    Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
        LearnPreset(MOTOR_PARAM_1)
        LearnPreset(MotorParameter)
        LearnPreset(MOTOR_PARAM_2)
        LearnPreset(Value)
    End Sub

    Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
        'Does not exist on Mic-400
    End Sub


#End Region

End Class
End Module
