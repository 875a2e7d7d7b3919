''' <summary>
''' Drives a pan, tilt and zoom camera unit over a serial link by implementing the Control
''' interface, using three-byte frames: address, command byte with its top bit set, and data byte
''' with its top bit cleared. Held commands such as pan, tilt, zoom, focus and wipe live in a
''' ten-slot wheel, and the whole wheel is retransmitted on every change. One-shot commands are
''' added, sent, removed and sent again. Multi-byte values go out as pairs of nibble commands
''' followed by a KalTestMode operation number, and many feature switches are issued as preset
''' numbers through LearnPreset. ReceiveData parses incoming bytes one at a time into a shared
''' Response buffer, which WaitForResponse and the statistics readers consume, while form controls
''' are read for settings and enabled or disabled by SetupForm.
''' </summary>
Module Kalatel_MIC_400_Module

    Public Class Kalatel_MIC_400
        Implements Control

        ''' <summary>
        ''' Scratch string for outgoing frames; SendWheel and Send build each frame here before
        ''' handing it to Communications.Transmit.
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
        ''' Receive buffer shared by three users: the boot/reply parser in ReceiveData,
        ''' WaitForResponse (which clears it before each wait) and the statistics readers, which
        ''' pick hex fields out of it by 1-based character position.
        ''' </summary>
        Dim Response As String
        ''' <summary>
        ''' Last byte handled by ReceiveData. A value of 10 here means the next byte opens a new
        ''' message, and during a reply it supplies the first of the two length characters. The
        ''' early exits in ReceiveData leave it unchanged.
        ''' </summary>
        Dim PreviousByte As Byte
        ''' <summary>
        ''' Parser state, holding MessageTypeNothing, MessageTypeBoot or MessageTypeReply. Any
        ''' received byte of value 10 returns it to MessageTypeNothing.
        ''' </summary>
        Dim MessageType As Byte
        ''' <summary>
        ''' Bytes of the current reply counted so far, including the two bytes that opened it.
        ''' Compared against ResponseLength, which is read from the fourth and fifth reply
        ''' characters as a two-digit hex number.
        ''' </summary>
        Dim ReceiveCount As Integer
        Dim ResponseLength As Integer
        Dim ResponseSaved As Boolean
        Dim PotTestControl As Integer
        Dim CommsDirection As Byte = 2
        Dim StartCommsSelection As Integer
        Dim TestCancelled As Boolean
        Dim XPos As Integer
        Const MaxPresetNo = 30
        ''' <summary>
        ''' While True, ReceiveData skips the boot/reply parser and only collects bytes for
        ''' WaitForResponse. MessageStarted then holds collection back until a byte of value 2
        ''' arrives, and that byte is kept as the first character.
        ''' </summary>
        Dim DataResponse As Boolean
        Dim MessageStarted As Boolean
        Const MessageTypeNothing = 0
        Const MessageTypeBoot = 1
        Const MessageTypeReply = 2
        ''' <summary>
        ''' Upper bound returned by ScaleSpeed. 31 fits inside the six data bits that AddCommand
        ''' keeps.
        ''' </summary>
        Const MaxSpeed = 31
        ''' <summary>
        ''' One wheel slot, framed as it will be sent by SendWheel. A CommandByte of 0 marks the
        ''' slot as free, and AddCommand relies on this when it looks for room.
        ''' </summary>
        Structure WheelEntry
            Dim Address As Byte
            Dim CommandByte As Byte
            Dim DataByte As Byte
        End Structure
        ''' <summary>
        ''' Declared with indices 0 to 10, but only slots 1 to 10 are used, so FindInWheel and
        ''' AddCommand can use 0 to mean not found. SendWheel transmits all ten slots on every call,
        ''' whether they are empty or not.
        ''' </summary>
        Dim DigiplexWheel(10) As WheelEntry
        ''' <summary>
        ''' Preset numbers passed to LearnPreset or GotoPreset. LearnPreset sends values below 64
        ''' with the short KalLearnPreset command, and values of 64 and above as a data byte
        ''' followed by KALTM_Set_Preset.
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
        Const IR_ILLUMINATION_ON_PRESET = 178
        Const IR_ILLUMINATION_OFF_PRESET = 179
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
        ''' Command codes placed in the command byte of a frame, where SendWheel and Send set the
        ''' top bit. A few also serve elsewhere as plain numbers: 10 and 13 mark message starts in
        ''' ReceiveData, 127 bounds the kept boot text, and 12 is a character position in GetTimers.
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
        ''' Operation numbers sent as the data of a KalTestMode command, after any parameter bytes
        ''' have gone out through DataCommand. Some of these values are also used as plain numbers
        ''' in SetCaptions.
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
        ''' Single-bit masks. The values restart at 1 after 80 hex, so each run covers the eight
        ''' bits of one byte.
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

        Public Sub PotTest() Implements Control.PotTest

        End Sub
        Private PanSpeed As Integer
        Private TiltSpeed As Integer
      
        ''' <summary>
        ''' Home is preset 1, which is below 64, so this takes the short KalLearnPreset path and
        ''' then stops all held motion.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)

        End Sub

        Public Function GetPosition() As MICPosition Implements Control.GetPosition

        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub

        ''' <summary>
        ''' Called once for each received byte. What happens depends on DataResponse and on the
        ''' parser state in MessageType, PreviousByte, ReceiveCount and ResponseLength, all of which
        ''' persist between calls. A byte of value 10 closes whatever message is open, and the byte
        ''' after it decides between a boot message (13) and a reply (any other value).
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

            Dim i As Integer
            Dim Address As String

            i = 0
            Address = ""

            ' Every byte is reported to Communications.Receive as hex before any parsing,
            ' including bytes that are later dropped.
            Communications.Receive(CharToHex(Receive))

            ' Collection mode for WaitForResponse. Nothing is kept before a byte of value 2; once
            ' it arrives, every later byte is appended, including further 2s and 10s. The early
            ' exit leaves PreviousByte and MessageType untouched, so the parser resumes from its
            ' old state when collection ends.
            If DataResponse = True Then
                If Receive = &H2 Then
                    MessageStarted = True
                End If
                If MessageStarted = True Then
                    Response = Response + Chr(Receive)
                End If
                Exit Sub
            End If

            ' A byte of value 10 closes the current message, boot or reply, and clears the buffer.
            ' Execution then falls through, so the same byte is also tested as a message start
            ' below and finally stored in PreviousByte.
            If Receive = KalTiltDown Then

                'Boot message ends with channel id
                If MessageType = MessageTypeBoot Then
                    ' InStr is 1-based, so the six characters of "ID is:" occupy positions i to
                    ' i+5, and j = 1 to 3 inspects i+6 to i+8. Only digits are kept, so a leading
                    ' space is skipped: "ID is: 12" gives "12". At most three digits are taken.
                    i = InStr(Response, "ID is:")
                    If i > 0 Then
                        Dim j As Integer
                        For j = 1 To 3
                            If Mid(Response, i + 5 + j, 1) Like "[0-9]" Then
                                Address = Address + Mid(Response, i + 5 + j, 1)
                            End If
                        Next
                        ' When an address is found, the box is cleared first, so after the append
                        ' below it shows only this final line. Otherwise each boot line is added
                        ' to what is already shown.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = Address
                    End If

                    Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbCrLf

                End If
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If

            'Start of boot message
            If MessageType = MessageTypeNothing And PreviousByte = KalTiltDown Then
                If Receive = KalTourDwell Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                    Exit Sub
                Else
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) + Chr(Receive)
                    ReceiveCount = 2
                    Exit Sub
                End If
            End If

            'Keep only printable characters of the boot message
            If MessageType = MessageTypeBoot Then
                ' Bytes 32 to 127 are kept (KalTestMode supplies the 127). Other bytes are dropped
                ' but still counted in ReceiveCount.
                If Receive >= 32 And Receive <= KalTestMode Then
                    Response = Response + Chr(Receive)
                End If
                ReceiveCount = ReceiveCount + 1
            End If

            ' Every reply byte is kept. When the fifth byte arrives, the fourth (now PreviousByte)
            ' and the fifth are read as a two-digit hex total length. The characters '1' and '1'
            ' give 11 hex, so the reply is complete when ReceiveCount reaches 17.
            If MessageType = MessageTypeReply Then
                Response = Response + Chr(Receive)
                ReceiveCount = ReceiveCount + 1
                If ReceiveCount = 5 Then
                    ResponseLength = Val("&H" + Chr(PreviousByte) + Chr(Receive))
                End If
                ' On completion, the whole reply is shown as a comma-separated hex dump and
                ' ResponseSaved is set. The parser stays in reply mode, appending further bytes,
                ' until the next byte of value 10.
                If ReceiveCount = ResponseLength Then
                    ResponseSaved = True
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For i = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, i, 1))) + ","
                    Next i
                End If
            End If

            ' Stored last, so the next call's start and length checks see this byte.
            PreviousByte = Receive

        End Sub
        ''' <summary>
        ''' Checks a command whose final character is a checksum. All earlier characters are XORed
        ''' together, 128 is added, and the result must equal the code of the last character. For a
        ''' first character of code 65 followed by the checksum, the XOR is 65, so the last
        ''' character must be Chr(193). Returns True only on an exact match.
        ''' </summary>
        Public Function CheckCS(ByVal Command As String) As Boolean

            Dim CheckSum As Byte
            Dim i As Byte

            For i = 1 To Len(Command) - 1
                CheckSum = CheckSum Xor Asc(Mid(Command, i, 1))
            Next i

            CheckSum = CheckSum + 128
            If CheckSum = Asc(Mid(Command, Len(Command), 1)) Then
                Return True
            Else
                Return False
            End If

        End Function
        ''' <summary>
        ''' Puts ReceiveData into collection mode, then spins until Response holds at least
        ''' NumberOfBytes characters, counted from the byte of value 2, or WaitmS milliseconds pass.
        ''' Application.DoEvents keeps the message loop running during the spin, so other handlers
        ''' can run, and may call into this class, while it waits. Returns True with the reply in
        ''' Response, or False on timeout.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean

            Dim StartTime As Double
            Dim i As Integer

            ' Clearing Response here means bytes gathered before the wait never count toward
            ' NumberOfBytes.
            DataResponse = True
            MessageStarted = False
            Response = ""  'reset expected response

            ' Timer counts seconds since midnight. The elapsed time is taken modulo one day, so a
            ' wait that crosses midnight still times out.
            StartTime = DateAndTime.Timer
            ' Worked example with WaitmS 500, so the limit is 0.5 s. A start at 86399.8 and a
            ' reading of 0.1 gives (0.1 - 86399.8 + 86400) Mod 86400 = 0.3 s elapsed, so the loop
            ' keeps waiting.
            While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < (WaitmS / 1000)
                Application.DoEvents()
            End While

            If Len(Response) >= NumberOfBytes Then
                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For i = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, i, 1))) + ","
                Next i
                WaitForResponse = True
            Else
                WaitForResponse = False
            End If
            ' Cleared on both outcomes, so later bytes go back to the boot/reply parser. Callers
            ' must read Response before the next wait clears it.
            DataResponse = False

        End Function
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

            PotTestControl = Control

        End Sub
        Public Function MaxPreset() As Integer Implements Control.MaxPreset

            Return MaxPresetNo

        End Function
        ''' <summary>
        ''' The preset number is carried in the data byte, which AddCommand cuts to six bits, so 0
        ''' to 63 arrive unchanged. AddCommand transmits the wheel with the goto in it, then StopMic
        ''' empties every slot and sends again. The goto therefore appears in one wheel
        ''' transmission, and any held pan, tilt, zoom, focus or wipe command is dropped.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

            AddCommand(KalGotoPreset, Preset)
            StopMic()

        End Sub
        ''' <summary>
        ''' Uses two encodings. Below 64, the number fits the six-bit data field of KalLearnPreset.
        ''' Otherwise DataCommand sends it as two nibbles and KALTM_Set_Preset under KalTestMode
        ''' names the operation: 190 goes out as KalDataHigh 0B hex, KalDataLow 0E hex, then
        ''' KalTestMode 6. StopMic afterwards clears the wheel, ending held motion. Values above 255
        ''' do not fit DataCommand's Byte parameter.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

            If Preset < 64 Then
                AddCommand(KalLearnPreset, Preset)
            Else
                DataCommand(Preset)
                AddCommand(KalTestMode, KALTM_Set_Preset)
            End If

            StopMic()

        End Sub
        ''' <summary>
        ''' Maps a percentage to the range 1 to MaxSpeed. 0.31 × percent is rounded when stored in
        ''' the Integer, so 10% gives 3 and 75% gives 23.25, stored as 23. Results below 1,
        ''' including 0% and negative input, are raised to 1. Results above 31, such as 46 from
        ''' 150%, are cut to 31. 100% gives exactly 31.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            Dim Speed As Integer

            Speed = 0.31 * SpeedPercent
            If Speed < 1 Then
                Speed = 1
            End If
            If Speed > MaxSpeed Then Speed = MaxSpeed

            Return Speed

        End Function
        ''' <summary>
        ''' Sends a command for exactly one wheel transmission. AddCommand places it and transmits,
        ''' RemoveCommand frees the slot without sending, and SendWheel transmits again without it.
        ''' Held commands in other slots go out in both transmissions. If the same command was
        ''' already held, it is overwritten and then removed, so it stops being held.
        ''' </summary>
        Public Sub SingleCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)

            AddCommand(Byte1, Byte2)
            RemoveCommand(Byte1)
            SendWheel()

        End Sub
        ''' <summary>
        ''' Puts a command in the wheel and transmits the whole wheel. A slot already holding the
        ''' same command is reused, so repeated calls change its data instead of taking more slots;
        ''' otherwise the lowest free slot is taken. The data keeps only its low six bits: 0 to 63
        ''' pass unchanged and 70 becomes 6. The address is read from CurrentAddress on each call.
        ''' If all ten slots are busy, a message box is shown and the unchanged wheel is still sent.
        ''' </summary>
        Public Sub AddCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)

            Dim Address As Byte
            Dim Aux As Byte
            Dim i As Byte = 0

            Address = Val(Camset.CurrentAddress.Text)

            i = FindInWheel(Byte1)

            If i = 0 Then
                For Aux = 1 To 10
                    If DigiplexWheel(Aux).CommandByte = 0 Then
                        i = Aux
                        Exit For
                    End If
                Next Aux
            End If

            If i = 0 Then
                MsgBox("Digiplex Wheel is full", MsgBoxStyle.OkOnly, "Info")
            Else
                DigiplexWheel(i).Address = Address
                DigiplexWheel(i).CommandByte = Byte1
                DigiplexWheel(i).DataByte = (Byte2 And &H3F) Or ((Address And &H100) / 2)
            End If

            SendWheel()

        End Sub
        ''' <summary>
        ''' Returns the lowest slot (1 to 10) holding Command, or 0 when none does, because a Byte
        ''' function that reaches its end without a Return yields 0. Passing 0 finds the first free
        ''' slot instead.
        ''' </summary>
        Public Function FindInWheel(ByVal Command As Byte) As Byte

            Dim Aux As Byte

            For Aux = 1 To 10
                If DigiplexWheel(Aux).CommandByte = Command Then
                    Return Aux
                End If
            Next Aux

        End Function
        ''' <summary>
        ''' Clears the first slot holding Byte1 but does not transmit, so callers follow it with
        ''' AddCommand or SendWheel for the change to reach the unit. A command that is not held is
        ''' ignored.
        ''' </summary>
        Public Sub RemoveCommand(ByVal Byte1 As Byte)

            Dim Index As Byte
            Dim i As Byte = 0

            For Index = 1 To 10
                If DigiplexWheel(Index).CommandByte = Byte1 Then
                    i = Index
                    Exit For
                End If
            Next Index

            If i > 0 Then
                DigiplexWheel(i).Address = 0
                DigiplexWheel(i).CommandByte = 0
                DigiplexWheel(i).DataByte = 0
            End If

        End Sub
        ''' <summary>
        ''' Transmits slots 1 to 10 in order, with one Transmit call per three-byte frame. Empty
        ''' slots still go out as address 0, command 80 hex and data 0, so every call sends ten
        ''' frames and held commands are repeated on every change.
        ''' </summary>
        Public Sub SendWheel()
            Dim Address As Byte
            Dim Command As Byte
            Dim Data As Byte
            Dim Aux As Byte

            For Aux = 1 To 10

                Address = DigiplexWheel(Aux).Address
                Command = DigiplexWheel(Aux).CommandByte
                Data = DigiplexWheel(Aux).DataByte

                ' Me.Data is the class field being built. The local Data declared above holds this
                ' slot's data value.
                Me.Data = Chr(Address)
                Me.Data = Me.Data + Chr(Command Or &H80)
                Me.Data = Me.Data + Chr(Data And &H7F)
                Communications.Transmit(Me.Data)

            Next Aux
        End Sub
        ''' <summary>
        ''' Sends a byte as two one-shot commands, high nibble first: 5A hex becomes KalDataHigh
        ''' with 5, then KalDataLow with 10. Each nibble is at most 15, well inside the six data
        ''' bits. Callers send all parameter bytes this way before the KalTestMode command that uses
        ''' them, so the order of DataCommand calls is the order in which the parameters go out.
        ''' </summary>
        Public Sub DataCommand(ByVal DataByte As Byte)

            SingleCommand(KalDataHigh, (DataByte And &HF0) / &H10)
            SingleCommand(KalDataLow, (DataByte And &HF))

        End Sub
        ''' <summary>
        ''' Sends each character's code through DataCommand in turn, so "08" goes out as 30 hex and
        ''' then 38 hex.
        ''' </summary>
        Public Sub StringCommand(ByVal Data As String)
            Dim i As Integer
            For i = 1 To Len(Data)
                DataCommand(Asc(Mid(Data, i, 1)))
            Next i
        End Sub
        ''' <summary>
        ''' Reads the string two characters at a time as hex and sends each resulting byte through
        ''' DataCommand, so "8101" sends 81 hex and then 01 hex. With an odd length, the last step
        ''' reads a single digit.
        ''' </summary>
        Public Sub HexStringCommand(ByVal Data As String)

            Dim i As Integer
            For i = 1 To Len(Data) Step 2
                DataCommand(Val("&H" + Mid(Data, i, 2)))
            Next i

        End Sub
        ''' <summary>
        ''' Sends one command outside the wheel to the address in CurrentAddress. The wheel itself
        ''' is neither read nor changed.
        ''' </summary>
        Public Sub Send(ByVal Byte1 As Byte, ByVal Byte2 As Byte)

            Dim Address As Byte
            Dim i As Byte

            Address = Val(Camset.CurrentAddress.Text)

            ' The top bit marks the command byte and is cleared on the data byte, the same framing
            ' SendWheel uses.
            Byte1 = Byte1 Or &H80
            Byte2 = Byte2 And &H7F
            Data = Chr(Address) + Chr(Byte1) + Chr(Byte2)
            Communications.Transmit(Data)

            Byte1 = &H80
            Byte2 = 0
            Data = Chr(Address) + Chr(Byte1) + Chr(Byte2)
            ' Nine idle frames (command 80 hex, data 0) to the same address follow, so each Send
            ' is ten frames long, like a wheel transmission with only the first slot in use.
            For i = 1 To 9
                Communications.Transmit(Data)
            Next i

        End Sub
        ''' <summary>
        ''' The opposite tilt command is removed first without sending, so the single transmission
        ''' made by AddCommand never carries both directions. Pan commands in other slots stay, so
        ''' pan and tilt can be held together for diagonal movement. The scaled speed becomes the
        ''' data byte.
        ''' </summary>
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up

            RemoveCommand(KalTiltDown)
            AddCommand(KalTiltUp, ScaleSpeed(Speed))

        End Sub
        ''' <summary>
        ''' Mirror of Up: tilt-up is dropped silently before tilt-down is held and the wheel is
        ''' sent.
        ''' </summary>
        Public Sub Down(ByVal Speed As Integer) Implements Control.Down

            RemoveCommand(KalTiltUp)
            AddCommand(KalTiltDown, ScaleSpeed(Speed))

        End Sub
        ''' <summary>
        ''' The same pattern on the pan axis: pan-right is dropped before pan-left is held with the
        ''' scaled speed.
        ''' </summary>
        Public Sub Left(ByVal Speed As Integer) Implements Control.Left

            RemoveCommand(KalPanRight)
            AddCommand(KalPanLeft, ScaleSpeed(Speed))

        End Sub
        Public Sub Right(ByVal Speed As Integer) Implements Control.Right

            RemoveCommand(KalPanLeft)
            AddCommand(KalPanRight, ScaleSpeed(Speed))

        End Sub
        ''' <summary>
        ''' Empties every slot, including wipe and any held lens command, then transmits the empty
        ''' wheel as ten idle frames to address 0.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic

            Dim Aux As Byte

            For Aux = 1 To 10
                DigiplexWheel(Aux).Address = 0
                DigiplexWheel(Aux).CommandByte = 0
                DigiplexWheel(Aux).DataByte = 0
            Next Aux

            SendWheel()

        End Sub
        ''' <summary>
        ''' Held like pan and tilt, with data 1. It stays in the wheel and is retransmitted with
        ''' every later wheel send until ZoomOut replaces it, something removes it, or StopMic
        ''' clears the wheel.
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
        ''' Ticks the manual focus radio before holding the command. SetupForm disables that radio,
        ''' so only code like this changes it.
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
        ''' A one-shot command rather than a held one, so each call sends a single iris-open in one
        ''' wheel transmission. The manual iris radio is ticked first.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen

            AuxQuickStart.ManualIrisRadio.Checked = True
            SingleCommand(KalIrisOpen, 1)

        End Sub
        Public Sub IrisClose() Implements Control.IrisClose

            AuxQuickStart.ManualIrisRadio.Checked = True
            SingleCommand(KalIrisClose, 1)

        End Sub
        ''' <summary>
        ''' The two AddCommand calls transmit open alone, then open and close together.
        ''' RemoveCommand does not transmit, so the wheel is sent again once both are removed.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris

            AddCommand(KalIrisOpen, 1)
            AddCommand(KalIrisClose, 1)
            RemoveCommand(KalIrisOpen)
            RemoveCommand(KalIrisClose)
            SendWheel()

        End Sub
        ''' <summary>
        ''' Selects manual iris by sending one iris-open command, the same frame IrisOpen sends,
        ''' without touching the radio.
        ''' </summary>
        Public Sub ManualIris() Implements Control.ManualIris

            SingleCommand(KalIrisOpen, 1)

        End Sub
        Public Sub AutoFocus() Implements Control.AutoFocus

            SingleCommand(KalAutoFocus, 0)

        End Sub
        ''' <summary>
        ''' Manual focus is selected by a single focus-far command with data 1, while AutoFocus
        ''' above uses its own command with data 0.
        ''' </summary>
        Public Sub ManualFocus() Implements Control.ManualFocus

            SingleCommand(KalFocusFar, 1)

        End Sub
        ''' <summary>
        ''' While the box is ticked, wipe is held in the wheel and repeated with every transmission.
        ''' Unticking removes it and sends the wheel once. StopMic, and so every preset call, also
        ''' drops wipe without changing the check box.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper


            If AuxQuickStart.WiperCheck.Checked = True Then
                AddCommand(KalWipe, 0)
            Else
                RemoveCommand(KalWipe)
                SendWheel()
            End If

        End Sub
        ''' <summary>
        ''' Both states go through LearnPreset, 50 for on and 51 for off. Both are below 64, so each
        ''' takes the short path and then stops all held motion.
        ''' </summary>
        Public Sub PTZScale() Implements Control.PTZScale

            If AuxQuickStart.PTZScaleCheck.Checked Then
                LearnPreset(PTZ_SCALE_ON)
            Else
                LearnPreset(PTZ_SCALE_OFF)
            End If

        End Sub
        ''' <summary>
        ''' Washer on and off are separate one-shot commands, each with data 0.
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
        ''' Switches like this one are preset numbers passed to LearnPreset. 56 and 55 are below 64
        ''' and take the short path, while the tilt-reverse numbers 190 and 191 take the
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

        ''' <summary>
        ''' 188 and 189 are above 63, so image flip goes out as a data byte followed by
        ''' KALTM_Set_Preset.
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

        ''' <summary>
        ''' Auto alarm uses 37 for on and 36 for off, both on the short learn path.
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

            LearnPreset(DIGITAL_ZOOM_ENABLE)

        End Sub

        Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff

            LearnPreset(DIGITAL_ZOOM_DISABLE)

        End Sub
        ''' <summary>
        ''' On uses 238, which takes the test-mode path, while off uses 35, which takes the short
        ''' path, so the two states are encoded differently.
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

            Me.Data = "r8101040002FF"
            Send(&H1, &H1)

        End Sub
        Public Sub CameraPowerOff() Implements Control.CameraPowerOff

            Me.Data = "r8101040003FF"
            Send(&H1, &H1)

        End Sub
        Public Sub AutoIROn() Implements Control.AutoIROn

            LearnPreset(AUTO_IR_ON_PRESET)

        End Sub
        Public Sub AutoIROff() Implements Control.AutoIROff

            LearnPreset(AUTO_IR_OFF_PRESET)

        End Sub
        ''' <summary>
        ''' Reads six statistics, indices 0 to 5, one at a time. Each index goes out through
        ''' DataCommand, KALTM_Get_Statistics under KalTestMode requests it, and WaitForResponse
        ''' waits up to 500 ms for 17 characters. The value is the four hex characters at positions
        ''' 8 to 11, counting the byte of value 2 as position 1, in tenths. A missed reply leaves
        ''' that label unchanged and the loop moves on.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity

            Dim i As Byte

            For i = 0 To 5
                DataCommand(i)
                SingleCommand(KalTestMode, KALTM_Get_Statistics)
                If WaitForResponse(500, 17) Then
                    Select Case i
                        Case 0
                            ' Temperatures carry an offset of 40: 0190 hex is 400, giving 400 / 10
                            ' - 40 = 0, and 02BC hex (700) gives 30.
                            TemperatureTimers.CurrentTempLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10 - 40
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10 - 40
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10 - 40
                        Case 3
                            ' Humidity has no offset: 01F4 hex is 500, shown as 50.
                            TemperatureTimers.CurrentHumidityLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = Val("&H" + Mid(Response, 8, 4)) / 10
                    End Select
                End If
            Next i

        End Sub
        ''' <summary>
        ''' Reads seven running-time counters, indices 7 to 13, with the same request and wait as
        ''' GetTempHumidity. Each reply holds a day count in characters 8 to 11, then hours, minutes
        ''' and seconds as two hex characters each at positions 12, 14 and 16 (KalStartTour supplies
        ''' the 12). Days are split into weeks and remaining days, and every field is padded to at
        ''' least two digits.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers

            Dim i As Byte

            For i = 7 To 13
                DataCommand(i)
                SingleCommand(KalTestMode, KALTM_Get_Statistics)
                If WaitForResponse(500, 17) Then
                    Select Case i
                        Case 7
                            ' Worked example: a day count of 000F hex is 15, so 15 \ 7 gives 2
                            ' weeks and 15 Mod 7 gives 1 day, shown as 02 and 01. An hours field
                            ' of 0A hex shows as 10.
                            TemperatureTimers.SinceBuiltW.Text = Format(Val("&H" + Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(Val("&H" + Mid(Response, 8, 4)) Mod 7, "0#")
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
                    End Select
                End If
            Next i

        End Sub
        ''' <summary>
        ''' Uses index 6, which neither reader requests, with test-mode number 32, the same value as
        ''' KALTM_Get_Statistics. It does not wait for a reply.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics

            DataCommand(6)
            SingleCommand(KalTestMode, 32)

        End Sub
        ''' <summary>
        ''' Every character must be a digit. The first non-digit shows an error and returns before
        ''' anything is sent. Each digit is appended as the hex of its character code, so '5' adds
        ''' 35.
        ''' </summary>
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

            Dim i As Byte

            Data = "[00"
            For i = 1 To Len(Serial)
                If Mid(Serial, i, 1) Like "[0-9]" Then
                    Data = Data + Hex(Asc(Mid(Serial, i, 1)))
                Else
                    MsgBox("Invalid Serial Number", MsgBoxStyle.OkOnly, "Error")
                    Exit Sub
                End If
            Next i
            Send(1, 1)

        End Sub
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub
        ''' <summary>
        ''' Alarm positions use consecutive presets starting at 18: alarm 1 learns 18 and alarm 8
        ''' learns 25. All are below 64, so the short learn command is used.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos

            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)

        End Sub
        ''' <summary>
        ''' Parameters go out in order: selector 1, then the shutter value, then
        ''' KALTM_Frame_Integration. For a value of 23 hex, the unit receives data-high 0, data-low
        ''' 1, data-high 2, data-low 3 and then test mode 7, each as its own one-shot command.
        ''' </summary>
        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

            DataCommand(1)
            DataCommand(ShutterSpeed)
            SingleCommand(KalTestMode, KALTM_Frame_Integration)

        End Sub
        ''' <summary>
        ''' Same sequence as SetupIntShutter, but with selector 2 for gain.
        ''' </summary>
        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

            DataCommand(2)
            DataCommand(Gain)
            SingleCommand(KalTestMode, KALTM_Frame_Integration)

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
        ''' The relay configuration travels as one byte ahead of KALTM_Setup_Multialarm.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

            DataCommand(RelayData)
            SingleCommand(KalTestMode, KALTM_Setup_Multialarm)

        End Sub
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow

        End Sub
        ''' <summary>
        ''' Period is sent before inactivity, the reverse of the parameter order. 11 hex is 17, the
        ''' same value as KALTM_Set_Lens.
        ''' </summary>
        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

            DataCommand(Period)
            DataCommand(Inactivity)
            SingleCommand(KalTestMode, &H11)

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
        ''' Privacy operations are preset numbers from 221 to 235, all at least 64. Each goes
        ''' through DataCommand and KALTM_Set_Preset and is followed by StopMic, so any held motion
        ''' ends.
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
        ''' Sends two parameter bytes, then KALTM_Set_Privacy. The PrivacyConfiguration methods each
        ''' issue two of these in a row.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

            DataCommand(Byte1)
            DataCommand(Byte2)
            SingleCommand(KalTestMode, KALTM_Set_Privacy)
        End Sub

        ''' <summary>
        ''' Builds a caption message in Data from the caption form: caption type, position, colour,
        ''' then one code per character. Position is a row of 00, 05 or 0A hex followed by a column
        ''' of 00, a centred column or a right-aligned column.
        ''' </summary>
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

            Dim i As Byte
            Dim CaptionString As String
            Dim K As String
            Dim CPos As String = "0000"
            Dim CCol As String = "00"
            Dim CChr As String = "00"
            Dim [CType] As String
            Dim CCen As String
            Dim CRight As String

            [CType] = CharToHex(CaptionType)
            ' The centred column is 12 minus half the length, so a six-character caption starts at
            ' 9. The right-aligned column is 24 minus the length (KALTM_Request_Position supplies
            ' the 24), so the same caption starts at 18.
            CCen = CharToHex(12 - Len(Caption) / 2)
            CRight = CharToHex(KALTM_Request_Position - Len(Caption))
            ' Radios are tested in order, and a later checked radio would win. If none is checked,
            ' the defaults 0000 and 00 stay.
            If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True Then CPos = "0000"
            If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True Then CPos = "00" & CCen
            If SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Then CPos = "00" & CRight
            If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True Then CPos = "0500"
            If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True Then CPos = "05" & CCen
            If SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Then CPos = "05" & CRight
            If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Then CPos = "0A00"
            If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Then CPos = "0A" & CCen
            If SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then CPos = "0A" & CRight
            If SettingsCaptions.CaptionColourWhiteRadio.Checked = True Then CCol = "00"
            If SettingsCaptions.CaptionColourYellowRadio.Checked = True Then CCol = "01"
            If SettingsCaptions.CaptionColourPurpleRadio.Checked = True Then CCol = "02"
            If SettingsCaptions.CaptionColourRedRadio.Checked = True Then CCol = "03"
            If SettingsCaptions.CaptionColourCyanRadio.Checked = True Then CCol = "04"
            If SettingsCaptions.CaptionColourGreenRadio.Checked = True Then CCol = "05"
            If SettingsCaptions.CaptionColourBlueRadio.Checked = True Then CCol = "06"

            CaptionString = Nothing
            For i = 1 To Len(Caption)
                ' Letters A to Z map to 0 to 25 (SOFTLIMIT_TOP_LEFT_PRESET supplies the 65
                ' subtracted). Digits 1 to 9 map to 30 to 38 (KALTM_Setup_Integration supplies the
                ' 19), and 0 is the fixed code 27 hex, which is 39, so the digits run 1 to 9 and
                ' then 0. Characters not listed take 1B, the same as a space.
                If Mid(Caption, i, 1) Like "[A-Z]" Then
                    CChr = CharToHex(Asc(Mid(Caption, i, 1)) - SOFTLIMIT_TOP_LEFT_PRESET)
                ElseIf Mid(Caption, i, 1) Like "[1-9]" Then
                    CChr = CharToHex(Asc(Mid(Caption, i, 1)) - KALTM_Setup_Integration)
                Else
                    K = Mid(Caption, i, 1)
                    Select Case K
                        Case "0"
                            CChr = "27"
                        Case " "
                            CChr = "1B"
                        Case "-"
                            CChr = "4F"
                        Case "/"
                            CChr = "4E"
                        Case "."
                            CChr = "4C"
                        Case ","
                            CChr = "4D"
                        Case ":"
                            CChr = "4A"
                        Case "'"
                            CChr = "4B"
                        Case "?"
                            CChr = "1C"
                        Case "!"
                            CChr = "1D"
                        Case "&"
                            CChr = "1A"
                        Case Else
                            CChr = "1B"
                    End Select
                End If
                CaptionString = CaptionString & CChr
            Next

            ' Pads with space codes up to 21 codes, counting two hex characters per code. A
            ' six-character caption has 6 codes, so i runs from 6 to 20 and adds 15 more. A
            ' caption of 21 or more characters gets no padding.
            For i = Len(CaptionString) \ 2 To 20
                CaptionString = CaptionString & "1B"
            Next i

            Data = "y" + [CType] + CPos + CCol + CaptionString

            Send(&H1, &H1)

        End Sub

        Public Sub ToggleCaptions() Implements Control.ToggleCaptions

            Data = "q20"
            Send(&H1, &H1)

        End Sub
        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

            Data = "q04"
            Send(&H1, &H1)

        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

            Data = "B" + CharToHex(SectorNo)
            Data = Data + CharToHex(SectorStart)
            Data = Data + CharToHex(SectorEnd)
            Send(1, 1)

        End Sub

        ''' <summary>
        ''' Sends the characters "08" as data bytes 30 and 38 hex, then the hex string as six
        ''' further bytes, all ahead of KALTM_Camera_Setup.
        ''' </summary>
        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

            StringCommand("08")
            HexStringCommand("8101041510FF")
            SingleCommand(KalTestMode, KALTM_Camera_Setup)

        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

            StringCommand("08")
            HexStringCommand("8101041510FF")
            SingleCommand(KalTestMode, KALTM_Camera_Setup)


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
            Data = "l01" + CharToHex(Alarm) + "0000"
            Send(&H1, &H1)

        End Sub
        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
            Data = "l01" + "000000"
            Send(&H1, &H1)

        End Sub
        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
            Data = "l02" + "0000" + CharToHex(Channel)
            Send(&H1, &H1)

        End Sub
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

        End Sub
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

            ' The tour number is carried in the six-bit data of a one-shot KalStartTour.
            SingleCommand(KalStartTour, TourNumber)

        End Sub
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        End Sub
        ''' <summary>
        ''' Recording starts with KalStartTourProgram and ends, in StopRecordPattern, with
        ''' KalStartTour for the same tour number.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern

            SingleCommand(KalStartTourProgram, TourNumber)

        End Sub
        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

            SingleCommand(KalStartTour, TourNumber)

        End Sub
        ''' <summary>
        ''' GotoPreset moves to the point and clears the wheel, then the dwell goes out as a
        ''' one-shot KalTourDwell. Only the low six bits of Dwell are kept, so a dwell of 70 arrives
        ''' as 6.
        ''' </summary>
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            GotoPreset(PresetNumber)
            SingleCommand(KalTourDwell, Dwell)

        End Sub
        ''' <summary>
        ''' Returns False only when the user cancels the zero-address prompt. Addresses above 254
        ''' are replaced by 1, with the settings box updated to match, before the address goes out
        ''' as one data byte followed by KALTM_Camera_Address; 300 therefore becomes 1.
        ''' CurrentAddress is not changed here, so later frames keep using the old address until
        ''' that box is updated.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

            Dim Reply As MsgBoxResult

            ChangeAddress = False

            If NewAddress = 0 Then
                Reply = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Reply = MsgBoxResult.Cancel Then Exit Function
            End If

            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If

            DataCommand(NewAddress)
            SingleCommand(KalTestMode, KALTM_Camera_Address)

            ChangeAddress = True

        End Function
        ''' <summary>
        ''' The data byte 255 (FF hex, both nibbles 15) goes out ahead of KALTM_Mic_Reset.
        ''' </summary>
        Public Sub ResetMic() Implements Control.ResetMic

            DataCommand(255)
            SingleCommand(KalTestMode, KALTM_Mic_Reset)

        End Sub
        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

            Data = "W80"
            Send(1, 1)


        End Sub
        ''' <summary>
        ''' Only the exact text "Toggle 9600/4800" has any effect. It transmits the bare string q80
        ''' straight to Communications.Transmit, without address framing.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            If BaudRate = "Toggle 9600/4800" Then
                Data = "q80"
                Communications.Transmit(Data)
            End If
        End Sub
        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        End Sub
        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

        End Sub
        Public Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)


        End Sub

        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

            ThermalCommand(121, 0, 0)

        End Sub

        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter

            ThermalCommand(121, 0, 1)

        End Sub

        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain

            ThermalCommand(10, 0, 0)

        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain

            ThermalCommand(10, 0, 1)

        End Sub

        Public Sub ThermalHighGain() Implements Control.ThermalHighGain

            ThermalCommand(10, 0, 2)

        End Sub

        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn

            ThermalCommand(17, 0, 3)

        End Sub
        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff

            ThermalCommand(17, 0, 0)

        End Sub
        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto

            ThermalCommand(11, 0, 1)

        End Sub
        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            ThermalCommand(11, 0, 0)
        End Sub
        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram

            ThermalCommand(19, 0, 0)

        End Sub

        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear

            ThermalCommand(19, 0, 5)

        End Sub

        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright

            ThermalCommand(19, 0, 1)

        End Sub

        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright

            ThermalCommand(19, 0, 2)

        End Sub

        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual

            ThermalCommand(19, 0, 3)

        End Sub

        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic

            ThermalCommand(19, 0, 6)

        End Sub

        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot

            ThermalCommand(16, 0, 0)

        End Sub

        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot

            ThermalCommand(16, 0, 1)

        End Sub

        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion

            ThermalCommand(16, 0, 2)

        End Sub

        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1

            ThermalCommand(16, 0, 5)

        End Sub

        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2

            ThermalCommand(16, 0, 6)

        End Sub

        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1

            ThermalCommand(16, 0, 8)

        End Sub

        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2

            ThermalCommand(16, 0, 9)

        End Sub

        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire

            ThermalCommand(16, 0, 10)

        End Sub

        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia

            ThermalCommand(16, 0, 7)

        End Sub

        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow

            ThermalCommand(16, 0, 4)

        End Sub

        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow

            ThermalCommand(16, 0, 3)

        End Sub
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

            ThermalCommand(20, 0, Contrast)

        End Sub
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

            ThermalCommand(21, Brightness \ &H100, Brightness Mod &H100)

        End Sub
        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

            ThermalCommand(12, 0, 0)

        End Sub

        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod

            ThermalCommand(13, FFCPeriod \ &H100, FFCPeriod Mod &H100)

        End Sub

        ''' <summary>
        ''' Parses text such as "41 42" into characters. Digits and the letters A to F collect into
        ''' a pair, and any other character ends the pair. Each pair must be exactly two characters
        ''' and worth 21 to 126 decimal after hex conversion (15 to 7E hex); otherwise a message box
        ''' is shown and nothing is sent. "41 42" yields A and B, while "4 1", "7F" and two
        ''' separators in a row are rejected.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand

            Dim i As Integer
            Dim TempCmd As String = Nothing

            Data = Nothing
            For i = 1 To Len(Command)
                If IsNumeric(Mid(Command, i, 1)) = True Or Mid(Command, i, 1) Like "[A-F]" = True Then
                    TempCmd = TempCmd & Mid(Command, i, 1)
                ElseIf Len(TempCmd) <> 2 Then
                    MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub
                ElseIf Val("&H" & TempCmd) >= 21 And Val("&H" & TempCmd) <= 126 Then
                    Data = Data & Chr(Val("&H" & TempCmd))
                    TempCmd = Nothing
                Else
                    MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub
                End If
            Next i
            ' The last pair has no separator after it, so it is checked here, and only if it
            ' passes is the command sent.
            If Len(TempCmd) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            ElseIf Val("&H" & TempCmd) >= 21 And Val("&H" & TempCmd) <= 126 Then
                Data = Data & Chr(Val("&H" & TempCmd))
                TempCmd = Nothing
                Send(&H1, &H1)
            Else
                MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            End If

        End Sub

        ''' <summary>
        ''' Sets the port to 4800 baud, no parity, eight data bits and two stop bits, then enables
        ''' the controls this unit supports and disables the others. EnableListChanges is cleared
        ''' for the whole sequence and set again at the end, around the rebuild of the baud list.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm

            Camset.EnableListChanges = False

            Camset.SetupCommPort(4800, IO.Ports.Parity.None, 8, IO.Ports.StopBits.Two)

            Camset.ConfigureMicCommsButton.Enabled = True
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
            ' The baud list is rebuilt with 4800 as its only entry and that entry is selected,
            ' matching the port setting above.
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
            ' Motor test, rotation analyser, caption, comms test, serial number and EEPROM copier
            ' controls are disabled for this unit.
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
            ' The auto test-mode radio is checked before it is disabled, so the rotation analyser
            ' keeps that selection while inactive.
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

            BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
            BrushedMotorParams.BrushedParamsSetButton.Enabled = True
            BrushedMotorParams.BrushedParamsValueText.Enabled = True

            ' The thermal and Sony-set groups below are disabled as whole sets for this unit.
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

            ' Set again only after every control above has been changed.
            Camset.EnableListChanges = True

        End Sub
        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub
        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset

            ' 204 is above 63, so the test-mode path is used, while auto-home tour (47) and off
            ' (46) take the short path.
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
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime

        End Sub
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux

        End Sub

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

        End Sub
        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

            ReadSonySetCommand = Nothing

        End Function
        ''' <summary>
        ''' Camera command presets start at 34: preset 1 goes to 34 and preset 3 to 36. GotoPreset
        ''' then clears the wheel.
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

            LearnPreset(IR_ILLUMINATION_ON_PRESET)

        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff

            LearnPreset(IR_ILLUMINATION_OFF_PRESET)

        End Sub

        ''' <summary>
        ''' Two privacy commands: 50 hex with an orientation code, then 08 hex with a second value.
        ''' Val on the "&amp;H" strings gives 80, 1, 8 and 7.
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
        ''' <summary>
        ''' The parameter number goes out first, then the value, each as one byte, ahead of
        ''' KALTM_Setup_Motor. Values outside 0 to 255 do not fit DataCommand's Byte parameter.
        ''' </summary>
        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

            DataCommand(MotorParameter)
            DataCommand(Value)
            SingleCommand(KalTestMode, KALTM_Setup_Motor)

        End Sub

        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub
    End Class

End Module
