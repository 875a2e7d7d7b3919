''' <summary>
''' Drives a pan/tilt/zoom camera unit over a serial line for the Control interface. It sends
''' three-character frames (address, command with bit 7 set, data with bit 7 clear) through
''' Communications.Transmit. Ongoing actions such as moves, zoom and wiping sit in the ten-slot
''' DigiplexWheel: AddCommand and RemoveCommand edit it, and SendWheel transmits it whole; one-shot
''' actions are added, sent, removed and sent again. Values wider than six bits go as nibble
''' commands followed by a KalTestMode command whose data selects the operation. ReceiveData parses
''' incoming bytes for WaitForResponse or as boot and reply messages, and many methods read or set
''' form controls directly.
''' </summary>
Module Kalatel_MIC_412_Module

Public Class Kalatel_MIC_412
Implements Control

''' <summary>
''' One slot of the command wheel. A CommandByte of 0 marks the slot as free, which FindInWheel and
''' AddCommand rely on; SendWheel still transmits a free slot, as address 0, command &amp;H80 and
''' data 0.
''' </summary>
Structure WheelEntry
    Dim Address As Byte
    Dim CommandByte As Byte
    Dim DataByte As Byte
End Structure

''' <summary>
''' Shared outgoing buffer. Send and SendWheel rebuild it from nothing before each Transmit call, so
''' after any send it holds only the last frame built.
''' </summary>
Dim Data As String
Dim HexSpeed As String
Dim FocusFarBit As Boolean
Dim ZoomOn As Boolean
Dim ZoomOutBit As Boolean
Dim TiltOn As Boolean
Dim TiltDown As Boolean
Dim PanOn As Boolean
Dim PanRight As Boolean
Dim CloseIris As Boolean
Dim StopIris As Boolean
Dim FocusOn As Boolean

''' <summary>
''' Characters gathered from the line. In DataResponse mode it holds everything from the first byte
''' of value 2 onwards; otherwise it holds the boot or reply message currently being assembled.
''' WaitForResponse empties it before a wait, and ReceiveData empties it on each end byte.
''' </summary>
Dim Response As String
''' <summary>
''' Last byte handled by ReceiveData outside DataResponse mode. It tells the parser that the byte
''' before this one closed a message, and it supplies the first of the two length digits of a reply.
''' </summary>
Dim PreviousByte As Byte
''' <summary>
''' Holds MessageTypeNothing, MessageTypeBoot or MessageTypeReply, and selects how ReceiveData
''' treats each byte until the next end byte resets it.
''' </summary>
Dim MessageType As Byte
''' <summary>
''' Bytes counted for the current message. A reply starts at 2 because its first two characters are
''' already in Response when reply mode begins; a boot message starts at 0.
''' </summary>
Dim ReceiveCount As Integer
''' <summary>
''' Length at which a reply counts as complete. It is read from the 4th and 5th characters of the
''' reply as two hex digits and compared against ReceiveCount.
''' </summary>
Dim ResponseLength As Integer
Dim ResponseSaved As Boolean
Dim PotTestControl As Integer
Dim CommsDirection As Byte = 2
Dim StartCommsSelection As Integer
Dim TestCancelled As Boolean
Dim XPos As Integer
''' <summary>
''' Highest preset number reported through MaxPreset. LearnPreset itself accepts larger numbers for
''' the special presets listed below.
''' </summary>
Const MaxPresetNo = 30
''' <summary>
''' While True, ReceiveData only copies bytes into Response for WaitForResponse and skips the boot
''' and reply parser. WaitForResponse sets it for exactly the length of its wait.
''' </summary>
Dim DataResponse As Boolean
''' <summary>
''' In DataResponse mode, bytes are dropped until one of value 2 arrives; from then on every byte is
''' kept.
''' </summary>
Dim MessageStarted As Boolean


''' <summary>
''' Values for MessageType: no message open, a boot text being collected, or a reply being counted.
''' </summary>
Const MessageTypeNothing = 0
Const MessageTypeBoot = 1
Const MessageTypeReply = 2

''' <summary>
''' Upper bound of ScaleSpeed. The value fits the six data bits that AddCommand keeps.
''' </summary>
Const MaxSpeed = 31

''' <summary>
''' VB declares indices 0 to 10, but every loop here uses 1 to 10. Index 0 is never touched, so a
''' position of 0 can mean "not found" or "no free slot".
''' </summary>
Dim DigiplexWheel(10) As WheelEntry


''' <summary>
''' Special preset numbers sent through LearnPreset. Numbers below 64 go as a single learn command.
''' From 64 upward they go as a data byte plus KalTestMode 6, so those values must fit in a byte.
''' </summary>
Const HOME_POSITION = 1
Const WASHWIPE_PRESET = 48
Const AUTO_ALARM_GOTO_PRESET = 49
Const MULTI_ALARM_PRESET = 18
Const FIND_END_STOPS = 98
Const SHOW_STARTUP_MESS = 99
Const PICTURE_FLIP_MIRROR_ON_PRESET = 188
Const PICTURE_FLIP_MIRROR_OFF_PRESET = 189
Const TILT_REVERSE_ON_PRESET = 190
Const TILT_REVERSE_OFF_PRESET = 191
Const PHOTOCELL_IR_ON_PRESET = 192
Const PHOTOCELL_IR_OFF_PRESET = 193
Const PAN_REVERSE_ON_PRESET = 56
Const PAN_REVERSE_OFF_PRESET = 55
    Const AUTO_IR_ON_PRESET = 53
Const AUTO_IR_OFF_PRESET = 54
Const INTERMITANT_WIPE_ON_PRESET = 53
Const INTERMITANT_WIPE_OFF_PRESET = 52
Const SOFTLIMIT_TOP_LEFT_PRESET = 65
Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = 66
Const AUTOHOME_PRESET1_PRESET = 204
Const AUTOHOME_SEQUENCE_PRESET = 47
Const AUTOHOME_OFF_PRESET = 46
Const MULTI_ALARM_ON_PRESET = 45
Const MULTI_ALARM_OFF_PRESET = 44
Const DIGITAL_ZOOM_DISABLE = 43
Const DIGITAL_ZOOM_ENABLE = 42
Const SET_TOUR1_PRESET = 211
Const SET_TOUR6_PRESET = 216
Const AUTOFLIP_ON_PRESET = 41
Const AUTOFLIP_OFF_PRESET = 40
Const WASHWIPE_ON_PRESET = 39
Const WASHWIPE_OFF_PRESET = 38
Const PRIVACY_PRESET_START = 221
Const PRIVACY_PRESET_END = 235
Const PRIVACY_SET_WHOLE = 235
Const PRIVACY_CLEAR_WHOLE = 234
Const PRIVACY_UNCOVER_ALL = 233
Const PRIVACY_REPLACE_ALL = 232
Const PRIVACY_SHOW_STYLE = 231
Const PRIVACY_HIDE_STYLE = 230
Const PRIVACY_SET_STYLE = 229
Const PRIVACY_SET_CENTRAL = 228
Const PRIVACY_CLEAR_CENTRAL = 227
Const PRIVACY_SHOW_CURSOR = 226
Const PRIVACY_HIDE_CURSOR = 225
Const PRIVACY_SAVE_PARAMETER = 224
Const PRIVACY_LOAD_PARAMETER = 223
Const PRIVACY_INIT_PARAMETER = 222
Const PRIVACY_SET_CURSOR = 221
Const AUTO_ALARM_ON_PRESET = 37
Const AUTO_ALARM_OFF_PRESET = 36
Const AUTO_LOWLIGHT_ON_PRESET = 238
Const AUTO_LOWLIGHT_OFF_PRESET = 35
Const CAMERA_COMMAND_PRESET1 = 34
Const CAMERA_COMMAND_PRESET10 = 33
Const CAMERA_RECALIBRATE_PRESET = 32
Const RESET_PRESETS_PRESET = 31
Const PTZ_SCALE_ON = 50
Const PTZ_SCALE_OFF = 51


''' <summary>
''' Command codes for the middle byte of a frame; SendWheel and Send set bit 7 on them. Several are
''' also used elsewhere purely for their numeric values: KalTiltDown (10) as the end byte in
''' ReceiveData, KalTourDwell (13) as the boot marker, and KalStartTour (12) as a string offset in
''' GetTimers.
''' </summary>
Const KalPanLeft = 17
Const KalPanRight = 1
Const KalTiltUp = 8
Const KalTiltDown = 10
Const KalZoomIn = 40
Const KalZoomOut = 32
Const KalFocusNear = 41
Const KalFocusFar = 33
Const KalIrisOpen = 42
Const KalIrisClose = 34
Const KalLearnPreset = 2
Const KalGotoPreset = 3
Const KalWipe = 27
Const KalWashOn = 51
Const KalWashOff = 52
Const KalLamps = 35
Const KalDataHigh = 38
Const KalDataLow = 37
Const KalTestMode = 127
Const KalAutoFocus = 28
Const KalStartTourProgram = 64
Const KalStartTour = 12
Const KalTourDwell = 13

''' <summary>
''' Data values for a KalTestMode command that select the extended operation. Their numbers are also
''' reused as plain values, for example KALTM_Request_Position (24) in SetCaptions and several in
''' the thermal methods.
''' </summary>
Const KALTM_Auto_IR_On = 3
Const KALTM_Caps_On = 4
Const KALTM_Camera_Address = 5
Const KALTM_Set_Preset = 6
Const KALTM_Frame_Integration = 7
Const KALTM_Cam_Power = 15
Const KALTM_Zoom_Wide_Fast = 16
Const KALTM_Set_Lens = 17
Const KALTM_Setup_Motor = 18
Const KALTM_Setup_Integration = 19
Const KALTM_Freeze_On = 20
Const KALTM_Freeze_Off = 21
Const KALTM_Setup_Multialarm = 22
Const KALTM_Set_Privacy = 23
Const KALTM_Request_Position = 24
Const KALTM_Goto_Abs_Position = 25
Const KALTM_Camera_Setup = 26

Const KALTM_Mic_Reset = 31
Const KALTM_Get_Statistics = 32
Const KALTM_Thermal = 33

''' <summary>
''' Single-bit flags, grouped so that each group of eight fills one byte (1 to 128), with one
''' further flag in a third group.
''' </summary>
Const GET_MIC_SETTINGS_AUTO_IRIS = 1
Const GET_MIC_SETTINGS_AUTO_FOCUS = 2
Const GET_MIC_SETTINGS_PTZ_SCALE = 4
Const GET_MIC_SETTINGS_PAN_REVERSE = 8
Const GET_MIC_SETTINGS_TILT_REVERSE = 16
Const GET_MIC_SETTINGS_IMAGE_FLIP = 32
Const GET_MIC_SETTINGS_WASHWIPE = 64
Const GET_MIC_SETTINGS_AUTO_ALARM = 128

Const GET_MIC_SETTINGS_MULTI_ALARM = 1
Const GET_MIC_SETTINGS_PHOTOCELL = 2
Const GET_MIC_SETTINGS_CAMERA_PWR_ON = 4
Const GET_MIC_SETTINGS_DIGITAL_ZOOM = 8
Const GET_MIC_SETTINGS_AUTOFLIP = 16
Const GET_MIC_SETTINGS_AUTO_IR = 32
Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = 64
Const GET_MIC_SETTINGS_AUTOHOME = 128

Const GET_MIC_SETTINGS_HOME_TO_PRESET = 1
Dim PanSpeed As Integer
Dim TiltSpeed As Integer

    Public Sub PotTest() Implements Control.PotTest

    End Sub
    ''' <summary>
    ''' Stores the current position as preset 1. LearnPreset then stops all movement.
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition

        LearnPreset(HOME_POSITION)

    End Sub
    Public Function GetPosition() As MICPosition Implements Control.GetPosition

    End Function
    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

    End Sub
    ''' <summary>
    ''' Called once per received byte. It first echoes the byte to the monitor as hex. While
    ''' WaitForResponse is waiting, the byte only feeds Response. Otherwise a small state machine
    ''' runs: a byte of value 10 ends the current message, and the byte after it decides whether a
    ''' boot text or a counted reply follows.
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
        Dim i As Integer
        Dim StartBracket As Integer
        Dim CurrentAddress As String
        StartBracket = 0
        CurrentAddress = ""

        ' Logging comes before any parsing, so the monitor shows every byte, including those
        ' dropped while waiting for the value 2.
        Communications.Receive(CharToHex(Receive))


        ' In this branch PreviousByte is not updated. Example: bytes 5, 2, 65 leave Response as
        ' Chr(2) followed by "A", with the 5 dropped.
        If DataResponse Then
            If Receive = 2 Then
                MessageStarted = True
            End If

            If MessageStarted Then
                Response = Response & Chr(Receive)
            End If

            Exit Sub
        End If


        ' Value 10 closes any open message. For a boot message, the three characters after "ID
        ' is:" are scanned and their digits become the new address.
        If Receive = KalTiltDown Then
            ' End of Response Has been reached
            If MessageType = MessageTypeBoot Then
                ' StartBracket points at the "I", so StartBracket+5 is the colon and i = 1 to 3
                ' reads the next three characters. Example: "ID is: 12" gives " ", "1", "2"; the
                ' space fails the digit test, so CurrentAddress becomes "12".
                StartBracket = InStr(Response, "ID is:")
                If StartBracket > 0 Then
                    For i = 1 To 3
                        If Mid(Response, StartBracket + 5 + i, 1) Like "[0-9]" Then
                            CurrentAddress = CurrentAddress & Mid(Response, StartBracket + 5 + i, 1)
                        End If
                    Next
                    Camset.BootMessage.Text = ""
                    ' AddCommand and Send read this box for every frame, so a boot message
                    ' carrying an ID changes the address used for all later commands.
                    Camset.CurrentAddress.Text = CurrentAddress
                End If
                ' When the text holds no "ID is:", boot messages accumulate in the box. When it
                ' does, the box was cleared first, so only this message remains.
                Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbNewLine
            End If

            ' State is cleared for every message type. The 10 still becomes PreviousByte at the
            ' end of this call, which arms the start-of-message check below for the next byte.
            Response = ""
            ResponseSaved = False
            MessageType = MessageTypeNothing
        End If

        ' The byte after a 10 opens the next message. A 13 starts a boot message and is itself not
        ' stored. Any other byte starts a reply whose first two characters are the 10 and this
        ' byte. Both branches exit early, so PreviousByte stays 10 for one more byte.
        If MessageType = MessageTypeNothing And PreviousByte = KalTiltDown Then
            ' Have Received An End, Beginning of Response Missed Because Of Switching Transmit On
            If Receive = KalTourDwell Then
                ' End Of Setup Message
                MessageType = MessageTypeBoot
                ReceiveCount = 0
                Exit Sub
            Else
                ' Throw Away Reply Message Just have Received
                MessageType = MessageTypeReply
                Response = Chr(PreviousByte) & Chr(Receive)
                ReceiveCount = 2
                Exit Sub
            End If
        End If


        ' Boot text keeps only printable bytes 32 to 127, but every byte is counted.
        If MessageType = MessageTypeBoot Then
            If Receive >= 32 And Receive <= 127 Then
                Response = Response + Chr(Receive)
            End If
            ReceiveCount = ReceiveCount + 1
        End If


        ' Trace for a reply 10, X, a, b, c: X sets ReceiveCount to 2; a, b and c bring it to 3, 4
        ' and 5. At 5, PreviousByte is b, so the length is Val("&H" & b & c). For b = "0" and c =
        ' "C" the reply completes at 12 characters.
        If MessageType = MessageTypeReply Then

            Response = Response & Chr(Receive)
            ReceiveCount = ReceiveCount + 1

            If ReceiveCount = 5 Then
                'Have Just Received Response Length
                ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
            End If


            ' The status label is filled only when the count equals the length exactly. Bytes
            ' after that are still appended until the next 10 arrives.
            If ReceiveCount = ResponseLength Then
                ResponseSaved = True
                Camset.ReceiveStatusLabel.Text = "Receive :: "

                For i = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, i, 1))) & ","
                Next
            End If


        End If

        ' Both early exits above skip this line, leaving PreviousByte unchanged for those bytes.
        PreviousByte = Receive

    End Sub
    ''' <summary>
    ''' XORs every character except the last, adds 128, and compares the result with the last
    ''' character. Example: for "ABC" followed by a check character, 65 Xor 66 Xor 67 = 64, plus 128
    ''' = 192, so the check character must be Chr(192). Command needs at least one character, and
    ''' the XOR must stay below 128 so that the Byte addition does not overflow.
    ''' </summary>
    Public Function CheckCS(ByVal Command As String) As Boolean
        Dim ChkSumCalc As Byte
        Dim ChkSumCalcHex As String
        Dim CharCount As Byte
        Dim ChkSumHex As String
        Dim i As Byte

        ChkSumCalc = 0


        For CharCount = 1 To Len(Command) - 1
            ChkSumCalc = ChkSumCalc Xor Asc(Mid(Command, CharCount, 1))
        Next

        ChkSumCalc = ChkSumCalc + 128


        If ChkSumCalc = Asc(Mid(Command, Len(Command), 1)) Then
            CheckCS = True
        Else
            CheckCS = False
        End If


    End Function
    ''' <summary>
    ''' Blocks for up to WaitmS milliseconds while pumping Windows messages, so receive events can
    ''' reach ReceiveData, which fills Response in DataResponse mode. Returns True once at least
    ''' NumberOfBytes characters have arrived, counted from the first byte of value 2. Other UI
    ''' events can also run during the wait.
    ''' </summary>
    Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
        Dim StartTime As Double
        Dim i As Integer
        DataResponse = True
        MessageStarted = False

        Response = ""

        StartTime = DateAndTime.Timer
        ' Timer counts seconds since midnight; adding 86400 and taking Mod 86400 keeps elapsed
        ' time correct across midnight. Example: start 86399.8, now 0.3 gives 0.5 s, so a 500 ms
        ' wait ends there.
        Do Until Len(Response) >= NumberOfBytes Or ((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= (WaitmS / 1000)
            Application.DoEvents()
        Loop

        If Len(Response) >= NumberOfBytes Then
            Camset.ReceiveStatusLabel.Text = "Receive :: "
            For i = 1 To Len(Response)
                Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, i, 1))) & ","
            Next
            WaitForResponse = True
        Else
            WaitForResponse = False
        End If
        ' DataResponse is cleared on both success and timeout. Response keeps the gathered bytes,
        ' and callers read it straight after return, before the parser can reuse it for a new
        ' message.
        DataResponse = False
    End Function
    Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

        PotTestControl = Control

    End Sub
    Public Function MaxPreset() As Integer Implements Control.MaxPreset

        MaxPreset = MaxPresetNo

    End Function
    ''' <summary>
    ''' AddCommand transmits the wheel with the goto entry and any moves still in it. StopMic then
    ''' empties every slot and transmits once more, so the goto goes out in one wheel pass only.
    ''' Only the low six bits of Preset are sent.
    ''' </summary>
    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
        AddCommand(KalGotoPreset, Preset)
        StopMic()
    End Sub
    ''' <summary>
    ''' Numbers 0 to 63 use the direct learn command. Larger numbers go as a data byte followed by
    ''' KalTestMode 6. Example: 190 is &amp;HBE, sent as KalDataHigh 11 and KalDataLow 14, then test
    ''' mode 6. StopMic afterwards clears the wheel, including any movement in progress.
    ''' </summary>
    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
        If Preset < 64 Then
            AddCommand(KalLearnPreset, Preset)
        Else
            DataCommand(Preset)
            AddCommand(KalTestMode, 6)
        End If
        StopMic()

    End Sub
    ''' <summary>
    ''' Maps a 0 to 100 percentage onto 1 to 31. CInt rounds half to even. Examples: 10 gives 3.1,
    ''' which rounds to 3; 50 gives 15.5, which rounds to 16; 100 gives 31. Zero, negative and
    ''' larger values are clamped to 1 or 31.
    ''' </summary>
    Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
        Dim Speed As Integer
        Speed = CInt(0.31 * SpeedPercent)
        If Speed < 1 Then
            Speed = 1
        End If
        If Speed > MaxSpeed Then
            Speed = MaxSpeed
        End If
        ScaleSpeed = Speed
    End Function
    ''' <summary>
    ''' Sends a command for exactly one wheel pass. The wheel goes out once with the command in it
    ''' and once without, and any earlier slot holding the same command is removed as well. If the
    ''' wheel is full, AddCommand reports it and the command is not sent.
    ''' </summary>
    Public Sub SingleCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)

        AddCommand(Byte1, Byte2)
        RemoveCommand(Byte1)
        SendWheel()

    End Sub
    ''' <summary>
    ''' Reuses the slot already holding Byte1, so repeated calls update its data rather than adding
    ''' duplicates; otherwise the first free slot is taken. The address is re-read from the address
    ''' box on every call: text that is not a number gives 0, and values above 255 overflow the
    ''' Byte. Always ends by transmitting the whole wheel.
    ''' </summary>
    Public Sub AddCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)
        Dim Address As Byte
        Dim WheelPos As Byte
        Dim WheelIdx As Byte

        WheelPos = 0
        Address = CInt(Val(Camset.CurrentAddress.Text))
        WheelPos = FindInWheel(Byte1)

        ' FindInWheel returns 0 when Byte1 is absent, so only then is a free slot searched for.
        If WheelPos = 0 Then
            For WheelIdx = 1 To 10
                If DigiplexWheel(WheelIdx).CommandByte = 0 Then
                    WheelPos = WheelIdx
                    Exit For
                End If
            Next
        End If

        'Check If a valid position has been found

        If WheelPos = 0 Then
            ' No slot is changed here, but the SendWheel below still resends the current wheel.
            MsgBox("Digiplex Wheel is full", 0 + 0 + 0, "Info")
        Else
            DigiplexWheel(WheelPos).Address = Address
            DigiplexWheel(WheelPos).CommandByte = Byte1
            ' Only the low six bits of Byte2 are kept. For example 70 (&H46) is stored as 6, which
            ' limits speeds, presets, dwell and tour numbers to 0 to 63.
            DigiplexWheel(WheelPos).DataByte = (((Byte2 And &H3F)) Or ((Address And &H100) / 2))
        End If

        SendWheel()
    End Sub
    ''' <summary>
    ''' Returns the first slot (1 to 10) holding Command, or the Byte default 0 when no slot does.
    ''' </summary>
    Public Function FindInWheel(ByVal Command As Byte) As Byte
        Dim WheelIdx As Byte

        For WheelIdx = 1 To 10
            If DigiplexWheel(WheelIdx).CommandByte = Command Then
                FindInWheel = WheelIdx
                Exit Function
            End If
        Next

    End Function
    ''' <summary>
    ''' Clears the matching slot without transmitting. Callers either send afterwards or rely on the
    ''' AddCommand that follows. AddCommand never creates duplicates, so clearing the first match
    ''' clears the only one.
    ''' </summary>
    Public Sub RemoveCommand(ByVal Byte1 As Byte)
        Dim CommandIdx As Integer
        Dim CommandPos As Byte

        CommandPos = 0

        For CommandIdx = 1 To 10
            If DigiplexWheel(CommandIdx).CommandByte = Byte1 Then
                CommandPos = CommandIdx
                Exit For
            End If
        Next

        If CommandPos > 0 Then
            DigiplexWheel(CommandPos).Address = 0
            DigiplexWheel(CommandPos).CommandByte = 0
            DigiplexWheel(CommandPos).DataByte = 0
        End If

    End Sub
    ''' <summary>
    ''' Always sends ten frames, one per slot, in slot order, each as a separate Transmit call.
    ''' Example: address 3, KalTiltUp (8), speed 16 becomes Chr(3), Chr(&amp;H88), Chr(16). A free
    ''' slot goes out as Chr(0), Chr(&amp;H80), Chr(0).
    ''' </summary>
    Public Sub SendWheel()
        Dim CommandIdx As Byte

        For CommandIdx = 1 To 10

            Data = Chr(DigiplexWheel(CommandIdx).Address)
            Data = Data + Chr(DigiplexWheel(CommandIdx).CommandByte Or &H80)
            Data = Data + Chr(DigiplexWheel(CommandIdx).DataByte And &H7F)
            Communications.Transmit(Data)

        Next


    End Sub
    ''' <summary>
    ''' Splits a byte into nibbles, each sent as a one-shot command. Example: &amp;HBE becomes
    ''' KalDataHigh with 11, then KalDataLow with 14. Each SingleCommand makes two wheel passes, so
    ''' one DataCommand costs four passes (40 frames). The receiver relies on high-before-low order.
    ''' </summary>
    Public Sub DataCommand(ByVal DataByte As Byte)
        SingleCommand(KalDataHigh, ((DataByte And &HF0) / 16))
        SingleCommand(KalDataLow, ((DataByte And &HF)))
    End Sub
    ''' <summary>
    ''' Sends the code of each character as one data byte. Example: "08" sends 48 (&amp;H30) and
    ''' then 56 (&amp;H38). Characters with codes above 255 would not fit the Byte parameter.
    ''' </summary>
    Public Sub StringCommand(ByVal Data As String)
        Dim i As Integer
        For i = 1 To Len(Data)
            DataCommand(Asc(Mid(Data, i, 1)))
        Next

    End Sub
    ''' <summary>
    ''' Reads the text two characters at a time as hex. Example: "8101" sends &amp;H81 and then
    ''' &amp;H01. Odd-length text ends with a single-digit value, and pairs that are not hex give 0.
    ''' </summary>
    Public Sub HexStringCommand(ByVal Data As String)
        Dim i As Integer
        For i = 1 To Len(Data) Step 2
            Me.DataCommand(Val("&H" + Mid(Data, i, 2)))
        Next

    End Sub
    ''' <summary>
    ''' Sends one frame built from the arguments and the address box, then nine filler frames
    ''' carrying the same address with command &amp;H80 and data 0, ten frames in all like a wheel
    ''' pass. Example: address 5 with Send(1, 1) gives Chr(5), Chr(&amp;H81), Chr(1). The wheel
    ''' itself is neither changed nor resent.
    ''' </summary>
    Public Sub Send(ByVal Byte1 As Byte, ByVal Byte2 As Byte)

        Dim Address As Byte
        Dim i As Integer

        Address = CByte(Val(Camset.CurrentAddress.Text))

        Byte1 = Byte1 Or &H80
        Byte2 = Byte2 And &H7F
        Data = Chr(Address) + Chr(Byte1) + Chr(Byte2)
        Communications.Transmit(Data)

        Byte1 = &H80
        Byte2 = 0
        Data = Chr(Address) + Chr(Byte1) + Chr(Byte2)
        For i = 1 To 9
            Communications.Transmit(Data)
        Next


    End Sub
    ''' <summary>
    ''' The opposite direction is removed first, so the wheel never holds both tilt commands at
    ''' once. AddCommand then sends the updated wheel. Tilting continues until StopMic or Down
    ''' changes the wheel; repeated calls only replace the speed in the same slot. Down, Left and
    ''' Right follow the same pattern.
    ''' </summary>
    Public Sub Up(ByVal Speed As Integer) Implements Control.Up
        RemoveCommand(KalTiltDown)
        AddCommand(KalTiltUp, ScaleSpeed(Speed))
    End Sub
    Public Sub Down(ByVal Speed As Integer) Implements Control.Down
        RemoveCommand(KalTiltUp)
        AddCommand(KalTiltDown, ScaleSpeed(Speed))

    End Sub
    Public Sub Left(ByVal Speed As Integer) Implements Control.Left
        RemoveCommand(KalPanRight)
        AddCommand(KalPanLeft, ScaleSpeed(Speed))

    End Sub
    Public Sub Right(ByVal Speed As Integer) Implements Control.Right
        RemoveCommand(KalPanLeft)
        AddCommand(KalPanRight, ScaleSpeed(Speed))

    End Sub
    ''' <summary>
    ''' Clears every slot, including ongoing non-movement entries such as wiping, then sends one
    ''' pass of ten empty frames. GotoPreset and LearnPreset call this too, so they also cancel
    ''' those entries.
    ''' </summary>
    Public Sub StopMic() Implements Control.StopMic
        Dim CommandIdx As Byte
        For CommandIdx = 1 To 10
            DigiplexWheel(CommandIdx).Address = 0
            DigiplexWheel(CommandIdx).CommandByte = 0
            DigiplexWheel(CommandIdx).DataByte = 0
        Next
        SendWheel()

    End Sub
    ''' <summary>
    ''' Zoom is an ongoing entry with fixed data 1, kept in the wheel until ZoomOut or StopMic
    ''' removes it.
    ''' </summary>
    Public Sub ZoomIn() Implements Control.ZoomIn
        RemoveCommand(KalZoomOut)
        AddCommand(KalZoomIn, 1)

    End Sub
    Public Sub ZoomOut() Implements Control.ZoomOut
        RemoveCommand(KalZoomIn)
        AddCommand(KalZoomOut, 1)

    End Sub
    ''' <summary>
    ''' Ticks the manual focus radio on the form to show the mode. SetupForm disables that radio, so
    ''' only code such as this changes it. Focus then runs as an ongoing wheel entry, like zoom.
    ''' </summary>
    Public Sub FocusNear() Implements Control.FocusNear
        AuxQuickStart.ManualFocusRadio.Checked = True
        RemoveCommand(KalFocusFar)
        AddCommand(KalFocusNear, 1)

    End Sub
    Public Sub FocusFar() Implements Control.FocusFar
        AuxQuickStart.ManualFocusRadio.Checked = True
        RemoveCommand(KalFocusNear)
        AddCommand(KalFocusFar, 1)

    End Sub
    ''' <summary>
    ''' Unlike focus, the iris moves by a single one-shot pulse per call rather than an ongoing
    ''' entry.
    ''' </summary>
    Public Sub IrisOpen() Implements Control.IrisOpen
        AuxQuickStart.ManualIrisRadio.Checked = True
        SingleCommand(KalIrisOpen, 1)

    End Sub
    Public Sub IrisClose() Implements Control.IrisClose
        AuxQuickStart.ManualIrisRadio.Checked = True
        SingleCommand(KalIrisClose, 1)

    End Sub
    Public Sub AutoIris() Implements Control.AutoIris
        ' Each AddCommand sends the wheel, so open goes out alone and then open and close
        ' together. The two removals are then sent with one more wheel.
        AddCommand(KalIrisOpen, 1)
        ' The iris-open entry from the line above is still in the wheel, so this pass carries both
        ' commands together.
        AddCommand(KalIrisClose, 1)
        RemoveCommand(KalIrisOpen)
        RemoveCommand(KalIrisClose)
        SendWheel()

    End Sub
    Public Sub ManualIris() Implements Control.ManualIris

        SingleCommand(KalIrisOpen, 1)

    End Sub
    ''' <summary>
    ''' One-shot command with data 0.
    ''' </summary>
    Public Sub AutoFocus() Implements Control.AutoFocus

        SingleCommand(KalAutoFocus, 0)

    End Sub
    ''' <summary>
    ''' Switching to manual focus is done by one focus-far pulse.
    ''' </summary>
    Public Sub ManualFocus() Implements Control.ManualFocus

        SingleCommand(KalFocusFar, 1)

    End Sub
    ''' <summary>
    ''' While the box is ticked, the wipe entry stays in the wheel and rides along with every later
    ''' wheel pass until it is unticked or StopMic clears it. Unticking removes it and sends the
    ''' wheel once without it.
    ''' </summary>
    Public Sub Wiper() Implements Control.Wiper

        If AuxQuickStart.WiperCheck.Checked Then
            AddCommand(KalWipe, 0)

        Else
            RemoveCommand(KalWipe)
            SendWheel()

        End If

    End Sub
    ''' <summary>
    ''' Both special presets are below 64, so each goes as a single learn command.
    ''' </summary>
    Public Sub PTZScale() Implements Control.PTZScale

        If AuxQuickStart.PTZScaleCheck.Checked Then
            LearnPreset(PTZ_SCALE_ON)
        Else
            LearnPreset(PTZ_SCALE_OFF)
        End If

    End Sub
    ''' <summary>
    ''' Washing is switched by one-shot on and off commands rather than by a wheel entry.
    ''' </summary>
    Public Sub Washer() Implements Control.Washer

        If AuxQuickStart.WasherCheck.Checked Then
            SingleCommand(KalWashOn, 0)
        Else
            SingleCommand(KalWashOff, 0)
        End If

    End Sub
    Public Sub IR() Implements Control.IR

        If AuxQuickStart.IRCheck.Checked Then
            SingleCommand(KalLamps, 0)
        Else
            SingleCommand(KalLamps, 0)
        End If

    End Sub
    Public Sub DigitalZoom() Implements Control.DigitalZoom

    End Sub
    Public Sub AutoPan() Implements Control.AutoPan

    End Sub
    ''' <summary>
    ''' Each setting switch from here on stores a special preset through LearnPreset. Those below 64
    ''' take the single learn command; the rest, such as 190 and 191 for tilt reverse, take the
    ''' data-plus-test-mode path.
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
    ''' <summary>
    ''' On and off take different paths: 238 goes as data plus test mode, while 35 is a direct learn
    ''' command.
    ''' </summary>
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


        Data = "r8101040002FF"
        Send(1, 1)
    End Sub
    Public Sub CameraPowerOff() Implements Control.CameraPowerOff

        Data = "r8101040003FF"
        Send(1, 1)

    End Sub
    Public Sub AutoIROn() Implements Control.AutoIROn
        LearnPreset(AUTO_IR_ON_PRESET)
    End Sub
    Public Sub AutoIROff() Implements Control.AutoIROff
        LearnPreset(AUTO_IR_OFF_PRESET)
    End Sub
    ''' <summary>
    ''' Requests items 0 to 5 in turn. Each request sends the index, then KalTestMode 32, then waits
    ''' up to 500 ms for 17 characters. Characters 8 to 11 of the reply are four hex digits:
    ''' temperatures are value/10 - 40 and humidity is value/10. Example: "0262" is 610, which gives
    ''' 21. A missed reply leaves its label unchanged, so the whole read can block for about three
    ''' seconds.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity

        Dim DataByte As Byte

        For DataByte = 0 To 5
            DataCommand(DataByte)
            SingleCommand(KalTestMode, 32)


            ' Response position 1 is the byte of value 2 that started capture, so the data offsets
            ' count from it.
            If WaitForResponse(500, 17) Then

                Select Case DataByte

                    Case 0
                        TemperatureTimers.CurrentTempLabel.Text = (Val("&H" + Mid(Response, 8, 4)) / 10) - 40
                    Case 1
                        TemperatureTimers.MaxTempLabel.Text = (Val("&H" + Mid(Response, 8, 4)) / 10) - 40
                    Case 2
                        TemperatureTimers.MinTempLabel.Text = (Val("&H" + Mid(Response, 8, 4)) / 10) - 40
                    Case 3
                        TemperatureTimers.CurrentHumidityLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10
                    Case 4
                        TemperatureTimers.MaxHumidityLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10
                    Case 5
                        TemperatureTimers.MinHumidityLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10
                    Case Else
                        ' Do Nothing
                End Select

            End If

        Next
    End Sub
    ''' <summary>
    ''' Same request pattern as GetTempHumidity for items 7 to 13. Characters 8 to 11 are a hex
    ''' count, split into a quotient and remainder by 7 for the W and D labels. Characters 12-13,
    ''' 14-15 and 16-17 are hex values for H, M and S. Example: "0010","05","1E","09" gives 02, 02,
    ''' 05, 30, 09.
    ''' </summary>
    Public Sub GetTimers() Implements Control.GetTimers

        Dim TimerNumber As Byte

        For TimerNumber = 7 To 13
            DataCommand(TimerNumber)
            SingleCommand(KalTestMode, 32)

            If WaitForResponse(500, 17) Then
                Select Case TimerNumber

                    Case 7
                        TemperatureTimers.SinceBuiltW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.SinceBuiltD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
                        ' KalStartTour supplies the number 12 as a character offset here and in
                        ' the cases below.
                        TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" + Mid(Response, KalStartTour, 2)), "0#")
                        TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" + Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" + Mid(Response, 16, 2)), "0#")
                    Case 8
                        TemperatureTimers.OnTourW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.OnTourD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.OnTourH.Text = Format(Val("&H" + Mid(Response, KalStartTour, 2)), "0#")
                        TemperatureTimers.OnTourM.Text = Format(Val("&H" + Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.OnTourS.Text = Format(Val("&H" + Mid(Response, 16, 2)), "0#")

                    Case 9
                        TemperatureTimers.PanningW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.PanningD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.PanningH.Text = Format(Val("&H" + Mid(Response, KalStartTour, 2)), "0#")
                        TemperatureTimers.PanningM.Text = Format(Val("&H" + Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.PanningS.Text = Format(Val("&H" + Mid(Response, 16, 2)), "0#")
                    Case 10
                        TemperatureTimers.TiltingW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.TiltingD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.TiltingH.Text = Format(Val("&H" + Mid(Response, KalStartTour, 2)), "0#")
                        TemperatureTimers.TiltingM.Text = Format(Val("&H" + Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.TiltingS.Text = Format(Val("&H" + Mid(Response, 16, 2)), "0#")
                    Case 11
                        TemperatureTimers.StationaryW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.StationaryD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.StationaryH.Text = Format(Val("&H" + Mid(Response, KalStartTour, 2)), "0#")
                        TemperatureTimers.StationaryM.Text = Format(Val("&H" + Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.StationaryS.Text = Format(Val("&H" + Mid(Response, 16, 2)), "0#")
                    Case 12
                        TemperatureTimers.WipingW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.WipingD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.WipingH.Text = Format(Val("&H" + Mid(Response, KalStartTour, 2)), "0#")
                        TemperatureTimers.WipingM.Text = Format(Val("&H" + Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.WipingS.Text = Format(Val("&H" + Mid(Response, 16, 2)), "0#")
                    Case 13
                        TemperatureTimers.IRW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                        TemperatureTimers.IRD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
                        TemperatureTimers.IRH.Text = Format(Val("&H" + Mid(Response, KalStartTour, 2)), "0#")
                        TemperatureTimers.IRM.Text = Format(Val("&H" + Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.IRS.Text = Format(Val("&H" + Mid(Response, 16, 2)), "0#")

                    Case Else
                        ' Do Nothing
                End Select
            End If

        Next
    End Sub
    ''' <summary>
    ''' Uses the same test-mode code as the reads, with item 6, but does not wait for any reply.
    ''' </summary>
    Public Sub ClearStatistics() Implements Control.ClearStatistics
        DataCommand(6)
        SingleCommand(KalTestMode, 32)

    End Sub
    ''' <summary>
    ''' Every character must be a digit, or an error box appears and nothing is sent. Each digit
    ''' becomes two hex characters of its code after "[00", so "12" builds "[003132". It then calls
    ''' Send(1, 1).
    ''' </summary>
    Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
        Dim i As Byte
        Data = "[00"

        For i = 1 To Len(Serial)
            If Mid(Serial, i, 1) Like "[0-9]" Then
                Data = Data & Hex(Asc(Mid(Serial, i, 1)))
            Else
                MsgBox("Invalid Serial Number", 0 + 16 + 0, "Error")
                Exit Sub
            End If
        Next
        Send(1, 1)

    End Sub
    Public Sub GetSerialNumber() Implements Control.GetSerialNumber

    End Sub
    ''' <summary>
    ''' Alarm n maps to preset 18 + n - 1: alarm 1 is 18 and alarm 8 is 25, both direct learn
    ''' commands. SetupForm enables positions 1 to 8 only.
    ''' </summary>
    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
        LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
    End Sub
    ''' <summary>
    ''' A selector byte (1 for shutter, 2 for gain in SetupIntGain) goes before the value, and both
    ''' precede the test-mode command that applies them.
    ''' </summary>
    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
        DataCommand(1)
        DataCommand(ShutterSpeed)
        SingleCommand((KalTestMode), 7)

    End Sub
    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
        DataCommand(2)
        DataCommand(Gain)
        SingleCommand((KalTestMode), 7)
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
    Public Sub ShowBootMessage() Implements Control.ShowBootMessage
        LearnPreset(SHOW_STARTUP_MESS)
    End Sub
    ''' <summary>
    ''' The whole relay setup travels as one data byte, followed by test mode 22.
    ''' </summary>
    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
        DataCommand(RelayData)
        SingleCommand(KalTestMode, KALTM_Setup_Multialarm)

    End Sub
    Public Sub RecalibrateNow() Implements Control.RecalibrateNow


    End Sub
    ''' <summary>
    ''' Period is sent before Inactivity, the reverse of the parameter order.
    ''' </summary>
    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

        DataCommand(Period)
        DataCommand(Inactivity)
        SingleCommand(KalTestMode, KALTM_Set_Lens)

    End Sub
    Public Sub SSTopLeft() Implements Control.SSTopLeft

        LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
    End Sub
    Public Sub SSBottomRight() Implements Control.SSBottomRight

        LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
    End Sub
    Public Sub NDZTopLeft() Implements Control.NDZTopLeft

    End Sub
    Public Sub NDZBottomRight() Implements Control.NDZBottomRight

    End Sub
    ''' <summary>
    ''' All privacy presets lie between 221 and 235, so each goes as data plus test mode 6.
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
    ''' Two data bytes, in order, followed by test mode 23.
    ''' </summary>
    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
        DataCommand(Byte1)
        DataCommand(Byte2)
        SingleCommand(KalTestMode, KALTM_Set_Privacy)
    End Sub
    ''' <summary>
    ''' Builds a caption string of the form "y", type, location, colour, then the character codes.
    ''' Location is a row prefix ("00", "05" or "0A") plus a column that depends on the chosen
    ''' radio. With no radio checked, the top-left location and white colour are used.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

        Dim Location As String = "0000"
        Const LocationTopLeft As String = "0000"
        Const LocationCentreLeft As String = "0500"
        Const LocationBottomLeft As String = "0A00"
        Dim Colour As String = "00"
        Const ColourWhite As String = "00"
        Const ColourYellow As String = "01"
        Const ColourPurple As String = "02"
        Const ColourRed As String = "03"
        Const ColourCyan As String = "04"
        Const ColourGreen As String = "05"
        Const ColourBlue As String = "06"
        Dim SpaceMask As String
        Const SpaceMaskBottomBar As String = "04"
        Const SpaceMaskTopBar As String = "0C"
        Dim ChrHex As String = "00"
        Dim StringHex As String
        Dim CaptionLength As Byte
        Dim CentreOffset As String
        Dim RightOffset As String
        Dim i As Byte
        Dim CaptionTypeHex As String

        CaptionTypeHex = CharToHex(CaptionType)

        ' Example for a 10-character caption: the centre column is 12 - 5 = 7, and the right
        ' column is 24 - 10 = 14, with KALTM_Request_Position supplying the 24.
        CentreOffset = CharToHex(12 - (Len(Caption) / 2))
        RightOffset = CharToHex(KALTM_Request_Position - Len(Caption))

        ' The radios are tested in sequence, so if several were checked, the last one tested would
        ' win.
        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Then
            Location = LocationTopLeft
        End If
        If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Then
            Location = "00" + CentreOffset
        End If
        If SettingsCaptions.CaptionLocationTopRightRadio.Checked Then
            Location = "00" + RightOffset
        End If

        If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Then
            Location = LocationCentreLeft
        End If
        If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Then
            Location = "05" + CentreOffset
        End If
        If SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then
            Location = "05" + RightOffset
        End If
        If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then
            Location = LocationBottomLeft
        End If
        If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then
            Location = "0A" + CentreOffset
        End If
        If SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then
            Location = "0A" + RightOffset

        End If


        If SettingsCaptions.CaptionColourWhiteRadio.Checked Then
            Colour = ColourWhite
        End If
        If SettingsCaptions.CaptionColourYellowRadio.Checked Then
            Colour = ColourYellow
        End If
        If SettingsCaptions.CaptionColourPurpleRadio.Checked Then
            Colour = ColourPurple
        End If
        If SettingsCaptions.CaptionColourRedRadio.Checked Then
            Colour = ColourRed
        End If
        If SettingsCaptions.CaptionColourCyanRadio.Checked Then
            Colour = ColourCyan
        End If
        If SettingsCaptions.CaptionColourGreenRadio.Checked Then
            Colour = ColourGreen
        End If
        If SettingsCaptions.CaptionColourBlueRadio.Checked Then
            Colour = ColourBlue
        End If

        StringHex = Nothing

        ' Letters A to Z map to 0 to 25. Digits 1 to 9 map to 30 to 38 (&H1E to &H26), and "0"
        ' follows at &H27. A few punctuation marks have their own codes, and anything else becomes
        ' 1B, the same code as a space.
        For i = 1 To Len(Caption)

            If Mid(Caption, i, 1) Like "[A-Z]" Then
                ChrHex = CharToHex(Asc(Mid(Caption, i, 1)) - 65)
            ElseIf Mid(Caption, i, 1) Like "[1-9]" Then
                ChrHex = CharToHex(Asc(Mid(Caption, i, 1)) - 19)
            Else
                Select Case Mid(Caption, i, 1)
                    Case "0"
                        ChrHex = "27"
                    Case " "
                        ChrHex = "1B"
                    Case "-"
                        ChrHex = "4F"
                    Case "/"
                        ChrHex = "4E"
                    Case "."
                        ChrHex = "4C"
                    Case ","
                        ChrHex = "4D"
                    Case ":"
                        ChrHex = "4A"
                    Case "'"
                        ChrHex = "4B"
                    Case "?"
                        ChrHex = "1C"
                    Case "!"
                        ChrHex = "1D"
                    Case "&"
                        ChrHex = "1A"
                    Case Else
                        ChrHex = "1B"
                End Select

            End If

            StringHex = StringHex + ChrHex
        Next

        ' Counts two hex characters per caption character.
        CaptionLength = Len(StringHex) \ 2

        ' Pads with spaces up to 21 codes. Example: "AB" gives length 2, so i runs 2 to 20 and
        ' adds 19 pads. Captions of 21 or more characters get no padding.
        For i = CaptionLength To &H14
            StringHex = StringHex + "1B"
        Next

        Data = "y" + CaptionTypeHex + Location + Colour + StringHex
        Send(1, 1)

    End Sub
    Public Sub ToggleCaptions() Implements Control.ToggleCaptions
        Data = "q20"
        Send(1, 1)

    End Sub
    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
        Data = "q04"
        Send(1, 1)

    End Sub
    ''' <summary>
    ''' Three values, each converted by CharToHex, follow the "B".
    ''' </summary>
    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
        Data = "B" + CharToHex(SectorNo)
        Data = Data + CharToHex(SectorStart)
        Data = Data + CharToHex(SectorEnd)
        Send(1, 1)

    End Sub
    ''' <summary>
    ''' Sends "08" as two character bytes, then the hex text as one data byte per pair, then test
    ''' mode 26. The order of the three parts is kept on the wire.
    ''' </summary>
    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

        StringCommand("08")
        HexStringCommand("8101041510FF")
        SingleCommand((KalTestMode), KALTM_Camera_Setup)


    End Sub
    Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

        StringCommand("08")
        HexStringCommand("8101041510FF")
        SingleCommand((KalTestMode), KALTM_Camera_Setup)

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
        TestCancelled = True
    End Sub
    Public Sub DetectMics() Implements Control.DetectMics


    End Sub
    Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

        Data = "l01" & CharToHex(Alarm) & "0000"
        Send(1, 1)

    End Sub
    Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

        Data = "l01000000"
        Send(1, 1)

    End Sub
    Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

        Data = "l020000" & CharToHex(Channel)
        Send(1, 1)

    End Sub
    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour


    End Sub
    ''' <summary>
    ''' Starts a pattern as a one-shot command; only tour numbers 0 to 63 survive the six-bit data
    ''' field.
    ''' </summary>
    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
        SingleCommand(KalStartTour, TourNumber)
    End Sub
    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

    End Sub
    ''' <summary>
    ''' One-shot KalStartTourProgram with the tour number as data.
    ''' </summary>
    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
        SingleCommand(KalStartTourProgram, TourNumber)

    End Sub
    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
        SingleCommand(KalStartTour, TourNumber)

    End Sub
    ''' <summary>
    ''' GotoPreset sends the preset, then StopMic empties the wheel, before the dwell goes out as a
    ''' one-shot command. Dwell above 63 loses its upper bits, so 70 arrives as 6.
    ''' </summary>
    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

        GotoPreset(PresetNumber)
        SingleCommand(KalTourDwell, Dwell)
    End Sub
    ''' <summary>
    ''' Address 0 asks for confirmation, and Cancel returns False without sending. Values above 254
    ''' are forced to 1 and written back to the form. The new address goes as data plus test mode 5.
    ''' The address box is not updated here, so later frames keep using the old address until that
    ''' box changes. Negative values do not fit the Byte of DataCommand.
    ''' </summary>
    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
        Dim Action As MsgBoxResult
        ChangeAddress = False

        If NewAddress = 0 Then
            Action = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", 1 + 0, "Info")
            If Action = MsgBoxResult.Cancel Then
                Exit Function
            End If
        End If

        If NewAddress > 254 Then
            NewAddress = 1
            MicSettings.NewAddress.Text = 1
            MsgBox("Address value too high, setting to 1", 0 + 0, "Info")
        End If

        DataCommand(NewAddress)
        SingleCommand(KalTestMode, KALTM_Camera_Address)

        ChangeAddress = True

    End Function
    Public Sub ResetMic() Implements Control.ResetMic

        ' Data 255 followed by test mode 31.
        DataCommand(255)
        SingleCommand(KalTestMode, KALTM_Mic_Reset)

    End Sub
    Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
        ' NOT AVAILABLE FOR UHSCC
        Data = "W80"
        Send(1, 1)

    End Sub
    ''' <summary>
    ''' Only the toggle choice does anything. Its text goes straight to Communications.Transmit,
    ''' with no address frame or filler, and Protocol is not read.
    ''' </summary>
    Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
        If BaudRate = "Toggle 9600/4800" Then
            Data = "q80"
            Communications.Transmit(Data)
        End If


    End Sub
    Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
        Exit Sub

    End Sub
    Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
        Exit Sub

    End Sub
    ''' <summary>
    ''' Three data bytes in order, then test mode 33. That is 12 wheel passes for the data plus 2
    ''' for the final command.
    ''' </summary>
    Public Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)
        DataCommand(CommandByte)
        DataCommand(DataByte1)
        DataCommand(DataByte2)
        SingleCommand(KalTestMode, KALTM_Thermal)

    End Sub
    Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
        ThermalCommand(&H79, 0, 0)

    End Sub
    Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
        ThermalCommand(&H79, 0, 1)
    End Sub
    ''' <summary>
    ''' KalTiltDown supplies the number 10 as the thermal command here and in the two gain methods
    ''' below.
    ''' </summary>
    Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
        ThermalCommand(KalTiltDown, 0, 0)
    End Sub
    Public Sub ThermalLowGain() Implements Control.ThermalLowGain
        ThermalCommand(KalTiltDown, 0, 1)
    End Sub
    Public Sub ThermalHighGain() Implements Control.ThermalHighGain
        ThermalCommand(KalTiltDown, 0, &H2)
    End Sub
    Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
        ThermalCommand(&H11, 0, &H3)
    End Sub
    Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
        ThermalCommand(&H11, 0, &H0)
    End Sub
    Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
        ThermalCommand(&HB, 0, &H1)
    End Sub
    Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
        ThermalCommand(&HB, 0, &H0)
    End Sub
    Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
        ' KALTM_Setup_Integration supplies the number 19 as the thermal command for every AGC
        ' mode.
        ThermalCommand(KALTM_Setup_Integration, 0, &H0)
    End Sub
    Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
        ThermalCommand(KALTM_Setup_Integration, 0, &H5)
    End Sub
    Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
        ThermalCommand(KALTM_Setup_Integration, 0, &H1)
    End Sub
    Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
        ThermalCommand(KALTM_Setup_Integration, 0, &H2)
    End Sub
    Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
        ThermalCommand(KALTM_Setup_Integration, 0, &H3)
    End Sub
    Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
        ThermalCommand(KALTM_Setup_Integration, 0, &H6)
    End Sub
    Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
        ThermalCommand(&H10, 0, &H0)
    End Sub
    Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
        ThermalCommand(&H10, 0, &H1)
    End Sub
    Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
        ThermalCommand(&H10, 0, &H2)
    End Sub
    Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
        ThermalCommand(&H10, 0, &H5)
    End Sub
    Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
        ThermalCommand(&H10, 0, &H6)
    End Sub
    Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
        ThermalCommand(&H10, 0, &H8)
    End Sub
    Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
        ThermalCommand(&H10, 0, &H9)
    End Sub
    Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
        ThermalCommand(&H10, 0, &HA)
    End Sub
    Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
        ThermalCommand(&H10, 0, &H7)
    End Sub
    Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
        ThermalCommand(&H10, 0, &H4)
    End Sub
    Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
        ThermalCommand(&H10, 0, &H3)
    End Sub
    ''' <summary>
    ''' KALTM_Freeze_On supplies the number 20. Contrast must be 0 to 255 to fit the Byte parameter.
    ''' </summary>
    Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
        ThermalCommand(KALTM_Freeze_On, 0, Contrast)
    End Sub
    Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
        ' Splits a 16-bit value into high and low bytes. Example: 300 gives 1 and 44. Negative
        ' values or values of 65536 and above do not fit the Byte parameters.
        ThermalCommand(KALTM_Freeze_Off, Brightness \ &H100, Brightness Mod &H100)
    End Sub
    Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
        ' KalStartTour supplies the number 12 as the thermal command.
        ThermalCommand(KalStartTour, 0, 0)
    End Sub
    Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
        ' Same high/low split as ThermalSetBrightness, with KalTourDwell supplying the number 13.
        ThermalCommand(KalTourDwell, FFCPeriod \ &H100, FFCPeriod Mod &H100)
    End Sub
    ''' <summary>
    ''' Parses text such as "41 42" into the characters "AB" and then calls Send(1, 1). Digits and
    ''' upper-case A to F build a group. Any other character ends the group, which must then hold
    ''' exactly two digits, so two separators in a row or a trailing separator are rejected. Each
    ''' value must lie between 21 and 126 inclusive.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
        Dim i As Integer
        Dim HexString As String = Nothing
        Data = Nothing

        For i = 1 To Len(Command)
            If IsNumeric(Mid(Command, i, 1)) Or Mid(Command, i, 1) Like "[A-F]" Then
                HexString = HexString + Mid(Command, i, 1)
            Else
                If Len(HexString) <> 2 Then
                    MsgBox("Incorrectly Formated Command", 0 + 0 + 0, "Info")
                    Exit Sub
                Else
                    If Val("&H" & HexString) >= 21 And Val("&H" & HexString) <= 126 Then
                        Data = Data & Chr(Val("&H" & HexString))
                        HexString = Nothing
                    Else
                        MsgBox("Invalid Hex Values", 0 + 0 + 0, "Info")
                        Exit Sub
                    End If

                End If

            End If
        Next

        ' The last group has no separator after it, so it is checked here. Send is reached only if
        ' this group is valid too.
        If Len(HexString) <> 2 Then
            MsgBox("Incorrectly Formated Command", 0 + 0 + 0, "Info")
            Exit Sub
        Else
            If Val("&H" & HexString) >= 21 And Val("&H" & HexString) <= 126 Then
                Data = Data & Chr(Val("&H" & HexString))
                HexString = Nothing
                Send(1, 1)
            Else
                MsgBox("Invalid Hex Values", 0 + 0 + 0, "Info")
                Exit Sub

            End If


        End If

    End Sub
    ''' <summary>
    ''' Opens the port at 4800 baud, no parity, 8 data bits and 2 stop bits. It then enables the
    ''' form controls backed by working methods in this class and disables the rest.
    ''' EnableListChanges is False throughout, and the baud list is cleared and refilled with 4800
    ''' only while it is False.
    ''' </summary>
    Public Sub SetupForm() Implements Control.SetupForm
        Dim i As Integer

        Camset.EnableListChanges = False
        Camset.SetupCommPort(4800, IO.Ports.Parity.None, 8, IO.Ports.StopBits.Two)

        ' Modules

        Camset.ConfigureMicCommsButton.Enabled = True

        ' Form/Tab Specific

        SettingsControl.SSBottomRightButton.Enabled = True
        SettingsControl.SSTopLeftButton.Enabled = True
        SettingsControl.ClearSoftStopsButton.Enabled = True
        SettingsControl.ClearNonDwellButton.Enabled = False
        SettingsControl.NDZBottomRightButton.Enabled = False
        SettingsControl.NDZTopLeftButton.Enabled = False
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
        CamsetSettings.TwoWire.Enabled = False
        CamsetSettings.HalfDuplex.Enabled = False
        CamsetSettings.FourWire.Enabled = False
        ' Four-wire is checked while all three wiring choices are disabled, so the user cannot
        ' change it.
        CamsetSettings.FourWire.Checked = True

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
        AuxQuickStart.PTZScaleCheck.Enabled = True
        AuxQuickStart.SlowZoomCheck.Enabled = False
        AuxQuickStart.AutoFocusRadio.Enabled = True
        AuxQuickStart.FocusFarButton.Enabled = True
        AuxQuickStart.FocusNearButton.Enabled = True
        ' Left checked only by FocusNear and FocusFar, which tick it from code.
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
        Camset.ResetMICToolStripMenuItem.Enabled = True
        MicSettings.NewAddress.Enabled = True
        Camset.CurrentAddress.Enabled = True
        Camset.SiteText.Visible = False

        Camset.SiteLabel.Visible = False

        Camset.CamsetBaudRateList.Enabled = True
        Camset.CamsetBaudRateList.Items.Clear()
        Camset.CamsetBaudRateList.Items.Add("4800")

        Camset.CamsetBaudRateList.SelectedItem = "4800"

        PresetsTours.PlayTourButton.Enabled = True
        PresetsTours.PatternTourNumberText.Enabled = True
        MicSettings.MicProtocolList.Enabled = False

        AuxQuickStart.AuxValueText.Enabled = False
        AuxQuickStart.AuxOnButton.Enabled = False
        AuxQuickStart.AuxOffButton.Enabled = False

        SettingsCamera.ApplyLensRecalButton.Enabled = True
        SettingsCamera.LensRecalPeriodText.Enabled = True
        SettingsCamera.LensRecalInactivityText.Enabled = True
        SettingsCamera.RecalibrateNowButton.Enabled = True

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
        SettingsIRLowlight.MaxGainList.Enabled = True
        SettingsIRLowlight.MinShutterList.Enabled = True

        DefaultLoader.LoadFactoryDefaults.Enabled = False

        SettingsControl.FindEndStopsButton.Enabled = True
        SettingsAlarm.LearnAlarmPosButton.Enabled = True
        SettingsControl.LearnWashPosButton.Enabled = True

        ' Positions 1 to 8 are enabled and 9 to 12 disabled, matching the alarm numbers
        ' LearnMultiAlarmPos is expected to receive.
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
        SettingsIRLowlight.IRIlluminationOnRadio.Enabled = False
        SettingsIRLowlight.IRIlluminationOffRadio.Enabled = False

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
        DirectCommand.SendDirectCommandButton.Enabled = False
        DirectCommand.DirectCommandtext.Enabled = False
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

        BrushedMotorParams.BrushedParamsStallRadio.Enabled = False
        BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = False
        BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = False
        BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = False
        BrushedMotorParams.BrushedParamsDefaultButton.Enabled = False
        BrushedMotorParams.BrushedParamsSetButton.Enabled = False
        BrushedMotorParams.BrushedParamsValueText.Enabled = False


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

        ' Turned back on only after every list and control above has been set.
        Camset.EnableListChanges = True

    End Sub
    Public Sub GetMicStatus() Implements Control.GetMicStatus


    End Sub
    ''' <summary>
    ''' 204 is above 63, so it goes as data plus test mode 6.
    ''' </summary>
    Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset

        LearnPreset(AUTOHOME_PRESET1_PRESET)
    End Sub
    Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour

        ' 47 and the 46 used by AutoHomeOff are below 64, so each is a single learn command.
        LearnPreset(AUTOHOME_SEQUENCE_PRESET)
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
        Dim Data As String = Nothing

        Return Data


    End Function
    ''' <summary>
    ''' Preset n maps to 34 + n - 1: n = 1 gives 34 and n = 10 gives 43. These stay under 64, which
    ''' fits GotoPreset's six-bit data.
    ''' </summary>
    Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset

        GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)
    End Sub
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
    Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn

    End Sub
    Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff

    End Sub
    ''' <summary>
    ''' Val turns the hex literals into 80 and 1, then 8 and 7. Each pair goes as one
    ''' PrivacyCommand, in this order; the other three configurations differ only in the second byte
    ''' of each pair.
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

    End Sub
    Public Sub EFlipOff() Implements Control.EFlipOff

    End Sub
    Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand


    End Sub
    Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

    End Sub
    Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

    End Sub
End Class
End Module
