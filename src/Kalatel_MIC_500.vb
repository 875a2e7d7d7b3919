''' <summary>
''' Drives a pan/tilt camera unit over a serial link by keeping a ten-slot table of held commands
''' and retransmitting the whole table, as ten three-byte frames, after every change. Movement,
''' zoom, focus and the wiper stay in the table until they are removed or StopMic clears it, while
''' one-shot actions go through SingleCommand, which sends one pass with the command and then one
''' pass without it. Preset numbers of 64 and above, and most on/off settings, which reuse
''' LearnPreset or GotoPreset with reserved numbers, are sent as a data byte split into two nibble
''' pulses followed by a test-mode pulse. Every frame takes its address from Camset.CurrentAddress
''' at the moment it is built. Incoming bytes go one at a time through ReceiveData, which either
''' feeds WaitForResponse or assembles boot and reply messages for the Camset form, and SetupForm
''' switches the shared forms' controls to suit this class.
''' </summary>
Module Kalatel_MIC_500_Module

    ''' <summary>
    ''' Each instance owns its own wheel and receive state, so the order of calls matters: every
    ''' AddCommand retransmits all commands still held, and GotoPreset, LearnPreset and StopMic
    ''' empty the wheel, which also ends movement started by Up, Down, Left or Right. Members with
    ''' empty bodies accept the call and send nothing.
    ''' </summary>
    Public Class Kalatel_MIC_500
        Implements Control

        ''' <summary>
        ''' One slot of the command wheel, holding the camera address, the command code and its data
        ''' value. A CommandByte of 0 marks the slot as free, which is how AddCommand, FindInWheel
        ''' and RemoveCommand tell used slots from empty ones, so 0 can never be held as a command.
        ''' </summary>
        Structure WheelEntry
            Dim Address As Byte
            Dim CommandByte As Byte
            Dim DataByte As Byte
        End Structure

        ' Variables
        Private Data As String

        Private HexSpeed As String
        Private PanSpeed As Integer
        Private TiltSpeed As Integer

        Private FocusFarBit As Boolean
        Private ZoomOn As Boolean
        Private ZoomOutBit As Boolean
        Private TiltOn As Boolean
        Private TiltDown As Boolean
        Private PanOn As Boolean
        Private PanRight As Boolean
        Private CloseIris As Boolean
        Private StopIris As Boolean
        Private FocusOn As Boolean

        ''' <summary>
        ''' Collects incoming bytes. While WaitForResponse runs, it holds everything from the first
        ''' 0x02 byte onward. Otherwise it holds the boot or reply message being assembled, and
        ''' ReceiveData empties it whenever a byte of value 10 ends a message.
        ''' </summary>
        Private Response As String
        ''' <summary>
        ''' The last byte that ReceiveData handled. It is only updated on that method's last line,
        ''' so early exits leave it unchanged: after the bytes 10 and then 13 it still holds 10. In
        ''' the reply state it lags exactly one byte behind, which is what lets the two-digit length
        ''' field be read from it.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Current receive state, one of the MessageType constants: Nothing while idle, Boot after
        ''' the pair 10, 13, and Reply after 10 followed by any other byte.
        ''' </summary>
        Private MessageType As Byte
        ''' <summary>
        ''' Bytes counted in the current message. For a reply it starts at 2, because the leading 10
        ''' and the byte after it are already in Response when the reply opens.
        ''' </summary>
        Private ReceiveCount As Integer
        ''' <summary>
        ''' Total reply length in bytes, read from the 4th and 5th reply bytes as two hex digits.
        ''' The count includes the leading 10.
        ''' </summary>
        Private ResponseLength As Integer
        ''' <summary>
        ''' Set True when a reply reaches ResponseLength bytes, and cleared when the next end byte
        ''' arrives.
        ''' </summary>
        Private ResponseSaved As Boolean
        Private PotTestControl As Integer
        Private CommsDirection As Byte = 2
        Private StartCommsSelection As Integer
        ''' <summary>
        ''' Set True by CancelCommsTest.
        ''' </summary>
        Private TestCancelled As Boolean
        Private XPos As Integer

        ' Constants
        Const MaxPresetNo As Integer = 64
        ''' <summary>
        ''' While True, ReceiveData bypasses its message state machine and only collects bytes for
        ''' WaitForResponse. WaitForResponse sets it on entry and clears it on return.
        ''' </summary>
        Private DataResponse As Boolean
        ''' <summary>
        ''' Becomes True at the first 0x02 byte in data-response mode. Bytes before it are dropped,
        ''' so Response starts at that byte.
        ''' </summary>
        Private MessageStarted As Boolean
        ''' <summary>
        ''' Values stored in MessageType. The test MessageType = 0 in ReceiveData depends on
        ''' MessageTypeNothing staying 0.
        ''' </summary>
        Const MessageTypeNothing As Integer = 0
        Const MessageTypeBoot As Integer = 1
        Const MessageTypeReply As Integer = 2

        ''' <summary>
        ''' Highest value ScaleSpeed returns. It fits within the six data bits that AddCommand
        ''' keeps, whose maximum is 63.
        ''' </summary>
        Const MaxSpeed As Integer = 31

        ' Presets
        Const HOME_POSITION As Integer = 1
        ''' <summary>
        ''' Preset numbers below 64, such as this one, HOME_POSITION and MULTI_ALARM_PRESET, go out
        ''' as direct learn or goto commands with the number in the data byte. Every other number in
        ''' this list is 64 or more, so GotoPreset and LearnPreset send it as a DataCommand byte
        ''' followed by a test-mode pulse.
        ''' </summary>
        Const WASHWIPE_PRESET As Integer = 62
        Const AUTO_ALARM_GOTO_PRESET As Integer = 63
        Const MULTI_ALARM_PRESET As Integer = 50
        Const FIND_END_STOPS As Integer = 98
        Const SHOW_STARTUP_MESS As Integer = 99
        ''' <summary>
        ''' Settings switched on and off by learning these reserved numbers. They run from 178 up to
        ''' 255, so each still fits the Byte that DataCommand takes.
        ''' </summary>
        Const IR_ILLUMINATION_ON_PRESET As Integer = 178
        Const IR_ILLUMINATION_OFF_PRESET As Integer = 179
        Const E_FLIP_ON_PRESET As Integer = 180
        Const E_FLIP_OFF_PRESET As Integer = 181
        Const PRIVACY_UPRIGHT_PRESET As Integer = 182
        Const PRIVACY_CANTED_PRESET As Integer = 183
        Const PRIVACY_INVERTED_PRESET As Integer = 184
        Const PRIVACY_INVERTED_IR_PRESET As Integer = 185
        Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 188
        Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 189

        Const TILT_REVERSE_ON_PRESET As Integer = 190
        Const TILT_REVERSE_OFF_PRESET As Integer = 191
        Const PHOTOCELL_IR_ON_PRESET As Integer = 192
        Const PHOTOCELL_IR_OFF_PRESET As Integer = 193
        Const PAN_REVERSE_ON_PRESET As Integer = 194
        Const PAN_REVERSE_OFF_PRESET As Integer = 195
        Const AUTO_IR_ON_PRESET As Integer = 196
        Const AUTO_IR_OFF_PRESET As Integer = 197
        Const INTERMITANT_WIPE_ON_PRESET As Integer = 198
        Const INTERMITANT_WIPE_OFF_PRESET As Integer = 199
        Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 200
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 201
        Const NONDWELL_TOP_LEFT_PRESET As Integer = 202
        Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 203
        Const AUTOHOME_PRESET1_PRESET As Integer = 204
        Const AUTOHOME_SEQUENCE_PRESET As Integer = 205
        Const AUTOHOME_PATTERN_PRESET As Integer = 215
        Const AUTOHOME_OFF_PRESET As Integer = 206
        Const MULTI_ALARM_ON_PRESET As Integer = 207
        Const MULTI_ALARM_OFF_PRESET As Integer = 208
        Const DIGITAL_ZOOM_DISABLE As Integer = 209
        Const DIGITAL_ZOOM_ENABLE As Integer = 210
        Const SET_TOUR1_PRESET As Integer = 211
        Const SET_TOUR6_PRESET As Integer = 216
        Const AUTOFLIP_ON_PRESET As Integer = 217
        Const AUTOFLIP_OFF_PRESET As Integer = 218
        Const WASHWIPE_ON_PRESET As Integer = 219
        Const WASHWIPE_OFF_PRESET As Integer = 220
        ''' <summary>
        ''' PRIVACY_PRESET_START and PRIVACY_PRESET_END bound the privacy group, 221 to 235. Each
        ''' named privacy action below takes one number inside that span, listed downward from 235.
        ''' </summary>
        Const PRIVACY_PRESET_START As Integer = 221
        Const PRIVACY_PRESET_END As Integer = 235
        Const PRIVACY_SET_WHOLE As Integer = 235
        Const PRIVACY_CLEAR_WHOLE As Integer = 234
        Const PRIVACY_UNCOVER_ALL As Integer = 233
        Const PRIVACY_REPLACE_ALL As Integer = 232
        Const PRIVACY_SHOW_STYLE As Integer = 231
        Const PRIVACY_HIDE_STYLE As Integer = 230
        Const PRIVACY_SET_STYLE As Integer = 229
        Const PRIVACY_SET_CENTRAL As Integer = 228
        Const PRIVACY_CLEAR_CENTRAL As Integer = 227
        Const PRIVACY_SHOW_CURSOR As Integer = 226
        Const PRIVACY_HIDE_CURSOR As Integer = 225
        Const PRIVACY_SAVE_PARAMETER As Integer = 224
        Const PRIVACY_LOAD_PARAMETER As Integer = 223
        Const PRIVACY_INIT_PARAMETER As Integer = 222
        Const PRIVACY_ERASE_ALL As Integer = 221

        Const AUTO_ALARM_ON_PRESET As Integer = 236
        Const AUTO_ALARM_OFF_PRESET As Integer = 237
        Const AUTO_LOWLIGHT_ON_PRESET As Integer = 238
        Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 239
        ''' <summary>
        ''' CallSonySetPreset maps its 1-based number onto this base, so command 1 is 240 and
        ''' command 3 is 242.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Const CAMERA_COMMAND_PRESET10 As Integer = 250
        Const CAMERA_RECALIBRATE_PRESET As Integer = 251
        Const RESET_PRESETS_PRESET As Integer = 255
        ''' <summary>
        ''' Menu, self-test, pattern and tour actions sit between 85 and 96, above the direct range.
        ''' DisplayMenu, SelfDiagnosis and the pattern record methods therefore send them through
        ''' GotoPreset's data-byte path.
        ''' </summary>
        Const MENU_ON_PRESET As Integer = 85
        Const START_UP_TEST_PRESET As Integer = 86
        Const PATTERN_ONE_PLAY_PRESET As Integer = 87
        Const PATTERN_ONE_STOP_PRESET As Integer = 88
        Const PATTERN_ONE_RECORD_PRESET As Integer = 89

        Const PATTERN_TWO_PLAY_PRESET As Integer = 90
        Const PATTERN_TWO_STOP_PRESET As Integer = 91
        Const PATTERN_TWO_RECORD_PRESET As Integer = 92
        Const PRESET_TOUR_1_START_PRESET As Integer = 93
        Const PRESET_TOUR_2_START_PRESET As Integer = 94
        Const PRESET_TOUR_3_START_PRESET As Integer = 95
        Const PRESET_TOUR_4_START_PRESET As Integer = 96

        ''' <summary>
        ''' Command codes stored in a wheel slot's CommandByte. SendWheel and Send set bit 7 on the
        ''' wire, so PanLeft 17 goes out as 0x91 and PanRight 1 as 0x81. A code above 127 would
        ''' become identical to a lower one after that OR.
        ''' </summary>
        Const KalPanLeft As Integer = 17 '&H11h
        Const KalPanRight As Integer = 1 '&H01h
        Const KalTiltUp As Integer = 8
        ''' <summary>
        ''' Besides being the tilt-down code, the value 10 is what ReceiveData treats as the end of
        ''' one incoming message and the start marker of the next.
        ''' </summary>
        Const KalTiltDown As Integer = 10
        Const KalZoomIn As Integer = 40
        Const KalZoomOut As Integer = 32
        Const KalFocusNear As Integer = 41 '&H29h
        Const KalFocusFar As Integer = 33 ' &H21h
        Const KalIrisOpen As Integer = 42
        Const KalIrisClose As Integer = 34
        Const KalLearnPreset As Integer = 2
        Const KalGotoPreset As Integer = 3
        Const KalWipe As Integer = 27 '&H1Bh
        Const KalWashOn As Integer = 51
        Const KalWashOff As Integer = 52
        Const KalLampsToggle As Integer = 35
        ''' <summary>
        ''' DataCommand sends a byte's upper nibble with KalDataHigh and its lower nibble with
        ''' KalDataLow, each as its own SingleCommand pulse.
        ''' </summary>
        Const KalDataHigh As Integer = 38
        Const KalDataLow As Integer = 37
        ''' <summary>
        ''' A KalTestMode pulse carries a sub-code in its data byte: 4 after a comms byte in
        ''' SetMicComms, 5 after an address in ChangeAddress, 6 after a preset number to learn, and
        ''' 7 after one to go to.
        ''' </summary>
        Const KalTestMode As Integer = 127
        Const KalAutoFocus As Integer = 28
        Const KalTour As Integer = 12
        ''' <summary>
        ''' Parameter command. AutoPan pairs it with KalParamAutoPanOn or KalParamAutoPanOff as the
        ''' data value.
        ''' </summary>
        Const KalParam As Integer = 29
        Const KalParamAutoPanOn As Integer = 21
        Const KalParamAutoPanOff As Integer = 5

        ''' <summary>
        ''' These hold the same numbers, 4 to 7, that the methods pass as literals with KalTestMode.
        ''' </summary>
        Const KALTM_Set_Comms As Integer = 4
        Const KALTM_Camera_Address As Integer = 5
        Const KALTM_Set_Preset As Integer = 6
        Const KALTM_Goto_Preset As Integer = 7
        Const KALTM_Thermal As Integer = 33

        ''' <summary>
        ''' Single-bit masks with values from 1 to 128. The list restarts at 1 after
        ''' GET_MIC_SETTINGS_AUTO_ALARM and again after GET_MIC_SETTINGS_AUTOHOME, so two masks with
        ''' the same value can only be told apart by which value they are tested against.
        ''' </summary>
        Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1
        Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2
        Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4
        Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8
        Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = 16
        Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = 32
        Const GET_MIC_SETTINGS_WASHWIPE As Integer = 64
        Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = 128
        Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1
        Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2
        Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4
        Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8
        Const GET_MIC_SETTINGS_AUTOFLIP As Integer = 16
        Const GET_MIC_SETTINGS_AUTO_IR As Integer = 32
        Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = 64
        Const GET_MIC_SETTINGS_AUTOHOME As Integer = 128
        Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1

        ''' <summary>
        ''' The command wheel. It is declared with upper bound 10, so it has indexes 0 to 10, but
        ''' every loop uses 1 to 10. Leaving index 0 unused lets 0 mean "not found" in FindInWheel
        ''' and AddCommand. SendWheel retransmits its full contents after each change.
        ''' </summary>
        Dim DigiplexWheel(10) As WheelEntry

        ''' <summary>
        ''' Empty body: the call is accepted and nothing is sent.
        ''' </summary>
        Sub PotTest() Implements Control.PotTest

        End Sub
        ''' <summary>
        ''' HOME_POSITION is 1, so this becomes a direct learn-preset command with data 1, followed
        ''' by StopMic emptying the wheel.
        ''' </summary>
        Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub
        ''' <summary>
        ''' Returns the default MICPosition value, because the body assigns no result.
        ''' </summary>
        Public Function GetPosition() As MICPosition Implements Control.GetPosition

        End Function

        Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub
        ''' <summary>
        ''' Called once for each incoming byte, and works in two modes. While DataResponse is True,
        ''' it only fills Response for WaitForResponse. Otherwise it runs a small state machine: the
        ''' byte 10 closes the current message, 10 followed by 13 opens a boot message whose
        ''' printable text goes to Camset.BootMessage, and 10 followed by anything else opens a
        ''' reply whose length is carried in its 4th and 5th bytes. All state lives in fields, so
        ''' bytes must reach this method one at a time and in arrival order.
        ''' </summary>
        Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim i As Integer
            Dim H As Integer = 0 'make the compiler stop whinging
            Dim StrNumber As String

            StrNumber = ""

            ' Every byte is logged as hex through Communications.Receive before any parsing, so
            ' the log also shows bytes that the state machine later drops.
            Communications.Receive(CharToHex(Receive))

            ' Data-response mode exits here without touching MessageType or PreviousByte. A boot
            ' or reply message that was half read before WaitForResponse started therefore resumes
            ' with its old state afterwards.
            If DataResponse = True Then
                ' Bytes before the first 0x02 are discarded. From that byte on, every byte is
                ' appended, including any later 0x02 bytes.
                If Receive = 2 Then
                    MessageStarted = True
                End If
                If MessageStarted = True Then
                    Response = Response + Chr(Receive)
                End If
                Exit Sub
            End If

            ' A byte of 10 ends the current message. This is not an exit point: execution
            ' continues, and because MessageType becomes Nothing below, the same byte is then
            ' stored in PreviousByte and opens the next message.
            If Receive = KalTiltDown Then
                'End of current message
                Select Case MessageType
                    Case MessageTypeBoot
                        H = InStr(Response, "ID is:")
                        If H > 0 Then
                            'Update Camera address
                            For i = 1 To 3
                                ' Non-digits are skipped rather than ending the scan. For the text
                                ' "ID is: 12", the three characters are a space, 1 and 2, giving
                                ' 12. For "ID is:7a9", the result is 79.
                                If Mid(Response, H + 5 + i, 1) Like "[0-9]" Then
                                    StrNumber = StrNumber + Mid(Response, H + 5 + i, 1)
                                End If
                            Next i
                            ' When an address is found, the boot text box is cleared first, so it
                            ' then shows only the message that carried the ID.
                            Camset.BootMessage.Text = ""
                            Camset.CurrentAddress.Text = StrNumber
                        End If
                        ' The whole boot message is appended whether or not it carried an ID.
                        Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbCrLf
                End Select
                ' Reset on every end byte, including when no message was open or when a reply
                ' ended before reaching ResponseLength.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If

            ' Only in the idle state does the byte after a 10 decide the message type. Both
            ' branches exit before the last line, so PreviousByte stays at 10.
            If (MessageType = 0 And PreviousByte = 10) Then
                ' A carriage return right after 10 starts a boot message. The 13 itself is not
                ' stored, and ReceiveCount restarts at 0.
                If Receive = 13 Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                    Exit Sub
                Else
                    ' Any other byte starts a reply, seeded with the 10 and this byte, so the
                    ' count starts at 2.
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) + Chr(Receive)
                    ReceiveCount = 2
                    Exit Sub
                End If
            End If

            If MessageType = MessageTypeBoot Then
                ' Boot text keeps only bytes from 0x20 to 0x7F, dropping control characters such
                ' as 13, while ReceiveCount still counts every byte.
                If Receive >= &H20 And Receive <= &H7F Then
                    Response = Response + Chr(Receive)
                End If
                ReceiveCount = ReceiveCount + 1
            End If
            If MessageType = MessageTypeReply Then
                Response = Response + Chr(Receive)
                ReceiveCount = ReceiveCount + 1
                ' At the fifth byte, the length is read from bytes 4 and 5 as two hex digits. For
                ' example, the characters 0 and C give &H0C, so ResponseLength becomes 12.
                If ReceiveCount = 5 Then
                    ResponseLength = Val("&H" + Chr(PreviousByte) + Chr(Receive))
                End If

                ' Once ReceiveCount reaches the length, the reply is marked saved and shown as
                ' comma-separated hex in Camset.ReceiveStatusLabel. Bytes after that are still
                ' appended until the next 10 closes the message.
                If ReceiveCount = ResponseLength Then
                    ResponseSaved = True
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For H = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, H, 1))) + ","
                    Next H
                End If
            End If
            ' Stored last, so the checks above compare against the byte before this one.
            PreviousByte = Receive
        End Sub

        ''' <summary>
        ''' Verifies a checksum held in the last character: the XOR of all earlier character codes,
        ''' plus 128. For two characters with codes 0x41 and 0x42, the XOR is 0x03, so the last
        ''' character must have code 0x83 for the result to be True.
        ''' </summary>
        Function CheckCS(ByVal Command As String) As Boolean
            Dim i As Byte
            Dim CS As Byte
            For i = 1 To Len(Command) - 1
                CS = CS Xor Asc(Mid(Command, i, 1))
            Next i
            CS = CS + 128
            If CS = Asc(Mid(Command, Len(Command), 1)) Then
                CheckCS = True
            Else
                CheckCS = False
            End If
        End Function
        ''' <summary>
        ''' Switches ReceiveData into data-response mode, then keeps the UI pumping with
        ''' Application.DoEvents until Response holds at least NumberOfBytes bytes or WaitmS
        ''' milliseconds pass. Response only grows through ReceiveData, so the wait relies on that
        ''' method being run by events handled inside DoEvents. Returns True and shows the bytes in
        ''' hex when enough arrived, and False otherwise. Both paths leave DataResponse False.
        ''' </summary>
        Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean

            DataResponse = True
            ' Cleared together with Response, so bytes before a fresh 0x02 are ignored again for
            ' this wait.
            MessageStarted = False
            Response = ""

            Dim i As Integer
            Dim Start As Double

            Start = DateAndTime.Timer
            ' DateAndTime.Timer counts seconds since midnight, so adding 86400 and taking Mod
            ' 86400 keeps the elapsed time correct across midnight: starting at 86399.5 and
            ' reading 0.3 gives 0.8 seconds. WaitmS / 1000 is floating division, so 250 ms
            ' compares against 0.25.
            Do Until (Len(Response) >= NumberOfBytes) Or ((DateAndTime.Timer - Start + 86400) Mod 86400) >= (WaitmS / 1000)
                Application.DoEvents()
            Loop
            If Len(Response) >= NumberOfBytes Then
                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For i = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, i, 1))) + ","
                Next i
                WaitForResponse = True
            Else
                WaitForResponse = False
            End If
            ' Turned off on both outcomes, so later bytes go back to the message state machine.
            DataResponse = False

        End Function

        Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub
        ''' <summary>
        ''' Reports 64 presets, matching the numbers 0 to 63 that GotoPreset and LearnPreset send as
        ''' a single held command.
        ''' </summary>
        Function MaxPreset() As Integer Implements Control.MaxPreset
            MaxPreset = MaxPresetNo
        End Function
        ''' <summary>
        ''' Numbers below 64 fit the six data bits, so they go out as KalGotoPreset held in the
        ''' wheel. Larger numbers are sent as a DataCommand byte and then a test-mode pulse with
        ''' sub-code 7. Either way, StopMic ends the call by emptying the whole wheel, which also
        ''' stops any pan, tilt, zoom, focus or wiper still held.
        ''' </summary>
        Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            If Preset < 64 Then
                AddCommand(KalGotoPreset, Preset)
            Else
                ' Example for 85, which is 0x55: DataCommand pulses KalDataHigh with 5 and
                ' KalDataLow with 5, then KalTestMode goes out with 7. The number must fit in a
                ' Byte, so 255 is the highest this path can carry.
                DataCommand(Preset)
                AddCommand(KalTestMode, 7)
            End If

            ' Empties and retransmits the wheel, so the goto or test-mode command appears in a
            ' single pass only.
            StopMic()

        End Sub
        ''' <summary>
        ''' Same split as GotoPreset, using KalLearnPreset for numbers below 64 and test-mode
        ''' sub-code 6 above that. Most setting methods here call it with reserved numbers. For
        ''' example, PanReverseOn passes 194, which is 0xC2, so KalDataHigh goes out with 12,
        ''' KalDataLow with 2, and then KalTestMode with 6.
        ''' </summary>
        Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

            If Preset < 64 Then
                AddCommand(KalLearnPreset, Preset)
            Else
                DataCommand(Preset)
                AddCommand(KalTestMode, 6)
            End If
            StopMic()
        End Sub
        ''' <summary>
        ''' Maps a percentage onto the range 1 to 31. The Double product is converted to Integer on
        ''' assignment, which rounds to the nearest whole number: 10 gives 3.1 and then 3, 60 gives
        ''' 18.6 and then 19, and 100 gives 31. An input of 1 gives 0, which is raised to 1, and 200
        ''' gives 62, which is capped at 31.
        ''' </summary>
        Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            ScaleSpeed = 0.31 * SpeedPercent
            If ScaleSpeed < 1 Then ScaleSpeed = 1
            If ScaleSpeed > MaxSpeed Then ScaleSpeed = MaxSpeed
        End Function

        ''' <summary>
        ''' Produces a one-shot pulse. AddCommand puts the code in the wheel and sends a pass
        ''' containing it alongside anything else held; RemoveCommand then frees its slot, and
        ''' SendWheel sends a pass without it. If a command with the same code was already held, it
        ''' is overwritten and then removed as well.
        ''' </summary>
        Sub SingleCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)
            AddCommand(Byte1, Byte2)
            RemoveCommand(Byte1)
            SendWheel()
        End Sub

        ''' <summary>
        ''' Places or updates a held command, then retransmits the whole wheel. A code already
        ''' present reuses its slot, so calling Up twice only changes the speed. A new code takes
        ''' the first free slot, searching from 1 upward.
        ''' </summary>
        Sub AddCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte)
            ' Add command to wheel
            Dim i As Byte
            Dim Position As Byte
            Dim Address As Byte
            Position = 0


            ' The address is reread from the form on every call. Val of an empty text gives 0.
            Address = Val(Camset.CurrentAddress.Text)

            ' Does this command byte already exist ?
            Position = FindInWheel(Byte1)

            If Position = 0 Then
                ' Command byte does not yet exist in Wheel
                ' So find free slot
                For i = 1 To 10
                    If DigiplexWheel(i).CommandByte = 0 Then
                        Position = i
                        Exit For
                    End If
                Next i
            End If

            ' With all ten slots used, a message box is shown and the command is not stored, but
            ' the wheel is still sent.
            If Position = 0 Then
                MsgBox("Digiplex Wheel is full", MsgBoxStyle.OkOnly, "Info")
            Else
                DigiplexWheel(Position).Address = Address
                DigiplexWheel(Position).CommandByte = Byte1
                ' Only the low six bits of Byte2 survive: speed 31 stays 31, preset 40 stays 40,
                ' and 70 would become 6. This is why presets of 64 and above travel by DataCommand
                ' instead. The Address And 256 term is always 0, since Address is a Byte.
                DigiplexWheel(Position).DataByte = (Byte2 And 63) Or (Address And 256) / 2
            End If
            SendWheel()
        End Sub

        ''' <summary>
        ''' Linear search of slots 1 to 10 for the first slot holding this code; a result of 0 means
        ''' the code is absent. Searching for 0 would return the first free slot.
        ''' </summary>
        Function FindInWheel(ByVal Command As Byte) As Byte
            ' Function returns position of command in wheel
            ' 0 means that it isn't there
            ' Reset Position
            Dim i As Byte
            FindInWheel = 0
            For i = 1 To 10
                If DigiplexWheel(i).CommandByte = Command Then
                    FindInWheel = i
                    Exit For
                End If
            Next i
        End Function

        ''' <summary>
        ''' Frees the first slot holding this code and sends nothing. Callers that need the change
        ''' on the wire follow it with SendWheel or AddCommand. A code that is not in the wheel is
        ''' ignored.
        ''' </summary>
        Sub RemoveCommand(ByVal Byte1 As Byte)
            Dim i As Byte
            Dim Position As Byte

            ' Reset Position
            Position = 0

            ' Search through wheel to find command
            For i = 1 To 10
                If DigiplexWheel(i).CommandByte = Byte1 Then
                    Position = i
                    Exit For
                End If
            Next i
            If Position > 0 Then
                DigiplexWheel(Position).Address = 0
                DigiplexWheel(Position).CommandByte = 0
                DigiplexWheel(Position).DataByte = 0
            End If
        End Sub
        ''' <summary>
        ''' Transmits all ten slots in order, including empty ones, with one three-byte frame per
        ''' Communications.Transmit call. A slot holding address 5, KalTiltUp and speed 20 goes out
        ''' as 0x05, 0x88, 0x14; an empty slot goes out as 0x00, 0x80, 0x00. Every pass therefore
        ''' has the same ten-frame length.
        ''' </summary>
        Sub SendWheel()
            Dim i As Byte
            For i = 1 To 10
                ' Each frame is built in the class field Data, which Send and SendDirectCommand
                ' also overwrite.
                Data = Chr(DigiplexWheel(i).Address)
                Data = Data + Chr(DigiplexWheel(i).CommandByte Or 128)
                Data = Data + Chr(DigiplexWheel(i).DataByte And 127)
                Communications.Transmit(Data)
            Next i
        End Sub
        ''' <summary>
        ''' Splits a byte into two nibbles and sends each as a pulse. For example, 200 is 0xC8, so
        ''' KalDataHigh carries 12 and KalDataLow carries 8. The division is floating-point but
        ''' exact, because the masked value is a multiple of 16. Each pulse costs two wheel passes,
        ''' so one DataCommand sends four passes, each repeating whatever else is held.
        ''' </summary>
        Sub DataCommand(ByVal DataByte As Byte)
            SingleCommand(KalDataHigh, (DataByte And 240) / 16)
            SingleCommand(KalDataLow, (DataByte And 15))
        End Sub
        ''' <summary>
        ''' Sends each character's code through DataCommand, left to right. An empty string sends
        ''' nothing.
        ''' </summary>
        Sub StringCommand(ByVal Data As String)
            Dim i As Integer
            For i = 1 To Len(Data)
                DataCommand(Asc(Mid(Data, i, 1)))
            Next i
        End Sub
        ''' <summary>
        ''' Reads the text two characters at a time as hex, so "1A2B" sends 0x1A and then 0x2B. With
        ''' an odd length, the last character is read alone, so "1A2" ends with 0x02.
        ''' </summary>
        Sub HexStringCommand(ByVal Data As String)
            Dim i As Integer
            For i = 1 To Len(Data) Step 2
                DataCommand(Val("&H" + Mid(Data, i, 2)))
            Next i
        End Sub

        ''' <summary>
        ''' Sends one frame outside the wheel: the current address, Byte1 with bit 7 set, and Byte2
        ''' with bit 7 cleared. Nine filler frames with command 0x80 and data 0 follow, giving the
        ''' same ten-frame length as SendWheel. The wheel is neither read nor changed, so held
        ''' commands are absent from this pass. Send(1, 1) goes out as the address, 0x81, 0x01.
        ''' </summary>
        Sub Send(ByVal Byte1 As Byte, ByVal Byte2 As Byte)
            Dim Address As Byte
            Address = Val(Camset.CurrentAddress.Text)
            Byte1 = Byte1 Or 128
            Byte2 = Byte2 And 127
            Data = Chr(Address) + Chr(Byte1) + Chr(Byte2)
            Communications.Transmit(Data)

            ' The filler frames keep the current address, whereas empty wheel slots carry address
            ' 0.
            Dim j As Integer
            Byte1 = 128
            Byte2 = 0

            Data = Chr(Address) + Chr(Byte1) + Chr(Byte2)
            For j = 1 To 9
                Communications.Transmit(Data)
            Next j
        End Sub
        ''' <summary>
        ''' Removes the opposite tilt code first, so up and down are never held together, then holds
        ''' up at the scaled speed. Pan codes live in other slots, so Up followed by Left keeps both
        ''' in every pass. Movement continues until StopMic or a preset call empties the wheel.
        ''' </summary>
        Sub Up(ByVal Speed As Integer) Implements Control.Up
            RemoveCommand(KalTiltDown)
            AddCommand(KalTiltUp, ScaleSpeed(Speed))
        End Sub
        Sub Down(ByVal Speed As Integer) Implements Control.Down
            RemoveCommand(KalTiltUp)
            AddCommand(KalTiltDown, ScaleSpeed(Speed))
        End Sub
        Sub Left(ByVal Speed As Integer) Implements Control.Left
            RemoveCommand(KalPanRight)
            AddCommand(KalPanLeft, ScaleSpeed(Speed))
        End Sub
        Sub Right(ByVal Speed As Integer) Implements Control.Right
            RemoveCommand(KalPanLeft)
            AddCommand(KalPanRight, ScaleSpeed(Speed))
        End Sub
        ''' <summary>
        ''' Empties all ten slots, including held wiper, zoom and focus commands, then sends one
        ''' pass of empty frames.
        ''' </summary>
        Sub StopMic() Implements Control.StopMic
            Dim i As Byte
            For i = 1 To 10
                DigiplexWheel(i).Address = 0
                DigiplexWheel(i).CommandByte = 0
                DigiplexWheel(i).DataByte = 0
            Next i
            SendWheel()
        End Sub
        ''' <summary>
        ''' The data value is fixed at 1; zoom speed is not scaled. The command stays held until the
        ''' opposite zoom call, StopMic or a preset call removes it.
        ''' </summary>
        Sub ZoomIn() Implements Control.ZoomIn
            RemoveCommand(KalZoomOut)
            AddCommand(KalZoomIn, 1)
        End Sub
        Sub ZoomOut() Implements Control.ZoomOut
            RemoveCommand(KalZoomIn)
            AddCommand(KalZoomOut, 1)

        End Sub
        ''' <summary>
        ''' If the manual-focus radio was not already checked, setting it raises its CheckedChanged
        ''' event before the command is added. Focus then stays held like zoom.
        ''' </summary>
        Sub FocusNear() Implements Control.FocusNear
            AuxQuickStart.ManualFocusRadio.Checked = True
            RemoveCommand(KalFocusFar)
            AddCommand(KalFocusNear, 1)
        End Sub
        Sub FocusFar() Implements Control.FocusFar
            AuxQuickStart.ManualFocusRadio.Checked = True
            RemoveCommand(KalFocusNear)
            AddCommand(KalFocusFar, 1)
        End Sub
        ''' <summary>
        ''' Iris moves as a single pulse, unlike focus, which is held.
        ''' </summary>
        Sub IrisOpen() Implements Control.IrisOpen
            AuxQuickStart.ManualIrisRadio.Checked = True
            SingleCommand(KalIrisOpen, 1)
        End Sub
        Sub IrisClose() Implements Control.IrisClose
            AuxQuickStart.ManualIrisRadio.Checked = True
            SingleCommand(KalIrisClose, 1)
        End Sub
        ''' <summary>
        ''' Each AddCommand sends a pass: first with open alone, then with open and close together.
        ''' The removals send nothing themselves, so a final pass carries the cleared slots.
        ''' </summary>
        Sub AutoIris() Implements Control.AutoIris

            AddCommand(KalIrisOpen, 1)
            AddCommand(KalIrisClose, 1)
            RemoveCommand(KalIrisOpen)
            RemoveCommand(KalIrisClose)
            SendWheel()
        End Sub
        ''' <summary>
        ''' Switching to manual iris is done with a single iris-open pulse; ManualFocus below does
        ''' the same with a focus-far pulse.
        ''' </summary>
        Sub ManualIris() Implements Control.ManualIris

            SingleCommand(KalIrisOpen, 1)

        End Sub

        Sub AutoFocus() Implements Control.AutoFocus

            SingleCommand(KalAutoFocus, 0)

        End Sub
        Sub ManualFocus() Implements Control.ManualFocus
            SingleCommand(KalFocusFar, 1)
        End Sub
        ''' <summary>
        ''' Follows the checkbox. When checked, KalWipe is held in the wheel and repeats in every
        ''' pass until the box is unchecked or StopMic or a preset call empties the wheel. When
        ''' unchecked, the slot is freed and a pass is sent without it.
        ''' </summary>
        Sub Wiper() Implements Control.Wiper

            If AuxQuickStart.WiperCheck.Checked = True Then
                AddCommand(KalWipe, 0)
            Else
                RemoveCommand(KalWipe)
                SendWheel()
            End If
        End Sub
        ''' <summary>
        ''' Empty body; SetupForm disables the PTZ scale checkbox.
        ''' </summary>
        Sub PTZScale() Implements Control.PTZScale

        End Sub
        ''' <summary>
        ''' Unlike the wiper, the washer uses separate on and off codes sent as pulses, so nothing
        ''' stays held.
        ''' </summary>
        Sub Washer() Implements Control.Washer
            If AuxQuickStart.WasherCheck.Checked = True Then
                SingleCommand(KalWashOn, 0)
            Else
                SingleCommand(KalWashOff, 0)
            End If
        End Sub

        ''' <summary>
        ''' Both branches send the same KalLampsToggle pulse, so the checkbox state does not change
        ''' what goes out; each call sends one toggle.
        ''' </summary>
        Sub IR() Implements Control.IR
            If AuxQuickStart.IRCheck.Checked = True Then
                SingleCommand(KalLampsToggle, 0)
            Else
                SingleCommand(KalLampsToggle, 0)
            End If
        End Sub

        Sub DigitalZoom() Implements Control.DigitalZoom

        End Sub
        ''' <summary>
        ''' Parameter command 29 carries 21 to turn auto pan on and 5 to turn it off, each sent as a
        ''' pulse.
        ''' </summary>
        Sub AutoPan() Implements Control.AutoPan
            If AuxQuickStart.AutoPanCheck.Checked = True Then
                SingleCommand(KalParam, KalParamAutoPanOn)
            Else
                SingleCommand(KalParam, KalParamAutoPanOff)
            End If

        End Sub

        ''' <summary>
        ''' This method and the setting methods that follow, up to AutoIROff apart from the camera
        ''' power pair, call LearnPreset with reserved numbers of 178 and above. All of them go
        ''' through the data-byte path with sub-code 6, and the final StopMic in LearnPreset stops
        ''' any movement in progress.
        ''' </summary>
        Sub PanReverseOn() Implements Control.PanReverseOn
            LearnPreset(PAN_REVERSE_ON_PRESET)
        End Sub
        Sub PanReverseOff() Implements Control.PanReverseOff
            LearnPreset(PAN_REVERSE_OFF_PRESET)
        End Sub
        Sub TiltReverseOn() Implements Control.TiltReverseOn
            LearnPreset(TILT_REVERSE_ON_PRESET)
        End Sub
        Sub TiltReverseOff() Implements Control.TiltReverseOff
            LearnPreset(TILT_REVERSE_OFF_PRESET)
        End Sub
        Sub ImageFlipOn() Implements Control.ImageFlipOn
            LearnPreset(PICTURE_FLIP_MIRROR_ON_PRESET)
        End Sub
        Sub ImageFlipOff() Implements Control.ImageFlipOff
            LearnPreset(PICTURE_FLIP_MIRROR_OFF_PRESET)
        End Sub
        Sub WashWipeOn() Implements Control.WashWipeOn
            LearnPreset(WASHWIPE_ON_PRESET)
        End Sub
        Sub WashWipeOff() Implements Control.WashWipeOff
            LearnPreset(WASHWIPE_OFF_PRESET)
        End Sub
        Sub AutoAlarmOn() Implements Control.AutoAlarmOn
            LearnPreset(AUTO_ALARM_ON_PRESET)
        End Sub
        Sub AutoAlarmOff() Implements Control.AutoAlarmOff
            LearnPreset(AUTO_ALARM_OFF_PRESET)
        End Sub
        Sub MultiAlarmOn() Implements Control.MultiAlarmOn
            LearnPreset(MULTI_ALARM_ON_PRESET)
        End Sub
        Sub MultiAlarmOff() Implements Control.MultiAlarmOff
            LearnPreset(MULTI_ALARM_OFF_PRESET)
        End Sub
        Sub DigitalZoomOn() Implements Control.DigitalZoomOn
            LearnPreset(DIGITAL_ZOOM_ENABLE)
        End Sub
        Sub DigitalZoomOff() Implements Control.DigitalZoomOff
            LearnPreset(DIGITAL_ZOOM_DISABLE)
        End Sub
        Sub AutoLowlightOn() Implements Control.AutoLowlightOn
            LearnPreset(AUTO_LOWLIGHT_ON_PRESET)
        End Sub
        Sub AutoLowlightOff() Implements Control.AutoLowlightOff
            LearnPreset(AUTO_LOWLIGHT_OFF_PRESET)
        End Sub
        Sub AutoFlipOn() Implements Control.AutoFlipOn
            LearnPreset(AUTOFLIP_ON_PRESET)
        End Sub
        Sub AutoFlipOff() Implements Control.AutoFlipOff
            LearnPreset(AUTOFLIP_OFF_PRESET)
        End Sub
        Sub PhotocellIROn() Implements Control.PhotocellIROn
            LearnPreset(PHOTOCELL_IR_ON_PRESET)
        End Sub
        Sub PhotocellIROff() Implements Control.PhotocellIROff
            LearnPreset(PHOTOCELL_IR_OFF_PRESET)
        End Sub
        ''' <summary>
        ''' Send builds its own frame in Data, so the bytes transmitted are those of Send(1, 1): one
        ''' frame with the address, 0x81 and 0x01, then nine filler frames. CameraPowerOff produces
        ''' the same frames.
        ''' </summary>
        Sub CameraPowerOn() Implements Control.CameraPowerOn
            ' use workaround
            Data = "r8101040002FF"
            Send(&H1, &H1)
        End Sub
        Sub CameraPowerOff() Implements Control.CameraPowerOff
            ' use workaround
            Data = "r8101040003FF"
            Send(&H1, &H1)
        End Sub
        Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub
        Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub
        Sub GetTempHumidity() Implements Control.GetTempHumidity

        End Sub
        Sub GetTimers() Implements Control.GetTimers

        End Sub
        Sub ClearStatistics() Implements Control.ClearStatistics

        End Sub
        ''' <summary>
        ''' Checks that every character is a digit from 0 to 9; at the first other character it
        ''' shows an error box and sends nothing. An empty string skips the loop. Send then builds
        ''' its own frame in Data, so the bytes sent are those of Send(1, 1) whatever the digits
        ''' were.
        ''' </summary>
        Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

            Data = "[00"

            Dim i As Byte

            For i = 1 To Len(Serial)
                If Mid(Serial, i, 1) Like "[0-9]" Then
                    Data = Data + Hex(Asc(Mid(Serial, i, 1)))
                Else
                    MsgBox("Invalid Serial Number", MsgBoxStyle.OkOnly, "Error")
                    Exit Sub
                End If
            Next i

            Send(&H1, &H1)

        End Sub
        Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub
        ''' <summary>
        ''' Alarm numbers count up from MULTI_ALARM_PRESET: alarm 1 learns preset 50 and alarm 8
        ''' learns 57, all within the direct range. SetupForm enables alarm positions 1 to 8 only.
        ''' </summary>
        Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub
        Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

        End Sub
        Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

        End Sub
        ''' <summary>
        ''' 62 here and the alarm position's 63 below are the highest direct numbers, so both learn
        ''' through KalLearnPreset rather than the data path.
        ''' </summary>
        Sub LearnWashPos() Implements Control.LearnWashPos
            LearnPreset(WASHWIPE_PRESET)
        End Sub
        Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub
        ''' <summary>
        ''' 98, and 99 for the boot message, are above 63, so these learn through the data byte
        ''' followed by test-mode sub-code 6.
        ''' </summary>
        Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)
        End Sub
        Sub ShowBootMessage() Implements Control.ShowBootMessage
            LearnPreset(SHOW_STARTUP_MESS)
        End Sub
        Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            ' not available on this camera
        End Sub
        Sub RecalibrateNow() Implements Control.RecalibrateNow

        End Sub
        Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
        End Sub
        Sub SSTopLeft() Implements Control.SSTopLeft
            LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
        End Sub
        Sub SSBottomRight() Implements Control.SSBottomRight
            LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
        End Sub
        Sub NDZTopLeft() Implements Control.NDZTopLeft

        End Sub
        Sub NDZBottomRight() Implements Control.NDZBottomRight

        End Sub
        ''' <summary>
        ''' Privacy actions reuse LearnPreset with numbers from the 221 to 235 group. PrivacyMasksOn
        ''' sends 232, which is 0xE8: KalDataHigh with 14, KalDataLow with 8, then KalTestMode with
        ''' 6.
        ''' </summary>
        Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
            LearnPreset(PRIVACY_REPLACE_ALL)
        End Sub
        Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff
            LearnPreset(PRIVACY_UNCOVER_ALL)
        End Sub
        Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn
            LearnPreset(PRIVACY_SHOW_CURSOR)
        End Sub
        Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff
            LearnPreset(PRIVACY_HIDE_CURSOR)
        End Sub
        Sub PrivacyMaskWholeScreen() Implements Control.PrivacyMaskWholeScreen
            LearnPreset(PRIVACY_SET_WHOLE)
        End Sub
        Sub PrivacyClearWholeScreen() Implements Control.PrivacyClearWholeScreen
            LearnPreset(PRIVACY_CLEAR_WHOLE)
        End Sub
        Sub PrivacySetCrosshair() Implements Control.PrivacySetCrosshair
            LearnPreset(PRIVACY_PRESET_START)
        End Sub
        Sub PrivacySetMaskType() Implements Control.PrivacySetMaskType
            LearnPreset(PRIVACY_SET_STYLE)
        End Sub
        Sub PrivacySetMaskPixel() Implements Control.PrivacySetMaskPixel
            LearnPreset(PRIVACY_SET_CENTRAL)
        End Sub
        Sub PrivacyClearMaskPixel() Implements Control.PrivacyClearMaskPixel
            LearnPreset(PRIVACY_CLEAR_CENTRAL)
        End Sub
        Sub PrivacyShowMaskStyle() Implements Control.PrivacyShowMaskStyle
            LearnPreset(PRIVACY_SHOW_STYLE)
        End Sub
        Sub PrivacyHideMaskStyle() Implements Control.PrivacyHideMaskStyle
            LearnPreset(PRIVACY_HIDE_STYLE)
        End Sub
        Sub PrivacySave() Implements Control.PrivacySave
            LearnPreset(PRIVACY_SAVE_PARAMETER)
        End Sub
        Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults
            LearnPreset(PRIVACY_INIT_PARAMETER)
        End Sub
        Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

        End Sub
        Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

        End Sub
        Sub ToggleCaptions() Implements Control.ToggleCaptions

        End Sub
        Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

        End Sub
        Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

        End Sub
        Sub OnScreenDataOn() Implements Control.OnScreenDataOn

        End Sub
        Sub OnScreenDataOff() Implements Control.OnScreenDataOff

        End Sub
        ''' <summary>
        ''' Menu and self-test go through GotoPreset, not LearnPreset, so they end with test-mode
        ''' sub-code 7. 85 is 0x55, sent as 5 and 5.
        ''' </summary>
        Sub DisplayMenu() Implements Control.DisplayMenu
            GotoPreset(MENU_ON_PRESET)
        End Sub
        Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            GotoPreset(START_UP_TEST_PRESET)
        End Sub
        Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms

        End Sub
        Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms

        End Sub
        Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms

        End Sub
        ''' <summary>
        ''' Only raises the flag; nothing is sent.
        ''' </summary>
        Sub CancelCommsTest() Implements Control.CancelCommsTest
            TestCancelled = True
        End Sub
        Sub DetectMics() Implements Control.DetectMics

        End Sub
        Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

        End Sub
        Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

        End Sub
        Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

        End Sub
        ''' <summary>
        ''' Tour numbers above 4 are capped at 4 and sent as the KalTour data value, so preset tours
        ''' use values 1 to 4. Numbers below 1 are not adjusted.
        ''' </summary>
        Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

            If TourNumber > 4 Then TourNumber = 4

            SingleCommand(KalTour, TourNumber + 0)

        End Sub
        ''' <summary>
        ''' Pattern numbers above 2 are capped at 2 and offset by 4, so pattern 1 sends 5 and
        ''' pattern 2 sends 6, following the preset-tour values.
        ''' </summary>
        Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            If TourNumber > 2 Then TourNumber = 2
            SingleCommand(KalTour, TourNumber + 4)
        End Sub
        Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        End Sub

        ''' <summary>
        ''' Only tours 1 and 2 do anything: recording starts with 89 or 92 through GotoPreset's data
        ''' path, and StopRecordPattern below uses 88 or 91 the same way. Any other number sends
        ''' nothing.
        ''' </summary>
        Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_RECORD_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_RECORD_PRESET)
            End If
        End Sub
        Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_STOP_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_STOP_PRESET)
            End If
        End Sub
        Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

        End Sub
        ''' <summary>
        ''' Sends a new address as a DataCommand byte followed by a KalTestMode pulse with sub-code
        ''' 5, addressed to the unit at the current Camset.CurrentAddress. It returns False only
        ''' when the user cancels the zero-address prompt, in which case nothing is sent.
        ''' Camset.CurrentAddress is not changed here, so later frames keep the old address until
        ''' that field is updated.
        ''' </summary>
        Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Action As MsgBoxResult
            ChangeAddress = False
            If NewAddress = 0 Then
                Action = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Action = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If
            ' Values above 254 become 1, and the form field is rewritten to match before the
            ' message box appears, so an input of 300 sends 1.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = "1"
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If
            ' For example, address 42 is 0x2A, sent as KalDataHigh 2 and KalDataLow 10, followed
            ' by the test-mode pulse.
            DataCommand(NewAddress)

            SingleCommand(KalTestMode, 5)

            ChangeAddress = True
        End Function
        Sub ResetMic() Implements Control.ResetMic

        End Sub
        Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

        End Sub
        ''' <summary>
        ''' Packs protocol and baud rate into one byte and sends it with DataCommand and a
        ''' KalTestMode pulse with sub-code 4. Only then, after Camset.Delay(50), are the Camset
        ''' baud and protocol lists moved to the new values. A protocol or baud string that matches
        ''' no Case adds 0 to the byte.
        ''' </summary>
        Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

            Dim Byte1 As Byte
            Byte1 = 0

            ' Protocol codes 1 to 10 stay below 32, so they never overlap the baud codes added
            ' next.
            Select Case Protocol
                Case "FV"
                    Byte1 = 1
                Case "Bosch"
                    Byte1 = 2
                Case "Pelco D"
                    Byte1 = 3
                Case "Pelco P"
                    Byte1 = 4
                Case "VCL"
                    Byte1 = 5
                Case "AD"
                    Byte1 = 6
                Case "Kalatel"
                    Byte1 = 7
                Case "Panasonic"
                    Byte1 = 8
                Case "Vicon"
                    Byte1 = 9
                Case "Photoscan"
                    Byte1 = 10
            End Select


            ' Baud codes are multiples of 32 in the top three bits. At 9600, 128 is added, so
            ' protocol code 3 at 9600 gives 131, or 0x83, which is sent as KalDataHigh 8 and
            ' KalDataLow 3. The largest possible total is 10 + 192 = 202, which fits in a Byte.
            Select Case BaudRate
                Case "1200"
                    Byte1 = Byte1 + 32
                Case "2400"
                    Byte1 = Byte1 + 64
                Case "4800"
                    Byte1 = Byte1 + 96
                Case "9600"
                    Byte1 = Byte1 + 128
                Case "19200"
                    Byte1 = Byte1 + 160
                Case "38400"
                    Byte1 = Byte1 + 192
                Case Else
                    Byte1 = Byte1 + 0
            End Select


            DataCommand(Byte1)
            SingleCommand(KalTestMode, 4)
            ' The lists change after the pause, so the command goes out before the form shows the
            ' new settings.
            Camset.Delay(50)
            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol
        End Sub

        Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        End Sub

        Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

        End Sub
        ''' <summary>
        ''' Empty body, so every Thermal method below passes its three values here and nothing is
        ''' transmitted.
        ''' </summary>
        Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)

        End Sub
        Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
            ThermalCommand(&H79, &H0, &H0)
        End Sub
        Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
            ThermalCommand(&H79, &H0, &H1)
        End Sub
        Sub ThermalAutoGain() Implements Control.ThermalAutoGain
            ThermalCommand(&HA, &H0, &H0)
        End Sub
        Sub ThermalLowGain() Implements Control.ThermalLowGain
            ThermalCommand(&HA, &H0, &H1)
        End Sub
        Sub ThermalHighGain() Implements Control.ThermalHighGain
            ThermalCommand(&HA, &H0, &H2)
        End Sub
        Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
            ThermalCommand(&H11, &H0, &H3)
        End Sub
        Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
            ThermalCommand(&H11, &H0, &H0)
        End Sub
        Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
            ThermalCommand(&HB, &H0, &H1)
        End Sub
        Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            ThermalCommand(&HB, &H0, &H0)
        End Sub
        Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
            ThermalCommand(&H13, &H0, &H0)
        End Sub
        Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
            ThermalCommand(&H13, &H0, &H5)
        End Sub
        Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
            ThermalCommand(&H13, &H0, &H1)
        End Sub
        Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
            ThermalCommand(&H13, &H0, &H2)
        End Sub
        Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
            ThermalCommand(&H13, &H0, &H3)
        End Sub
        Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
            ThermalCommand(&H13, &H0, &H6)
        End Sub

        Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
            ThermalCommand(&H10, &H0, &H0)
        End Sub
        Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
            ThermalCommand(&H10, &H0, &H1)
        End Sub
        Sub ThermalColourFusion() Implements Control.ThermalColourFusion
            ThermalCommand(&H10, &H0, &H2)
        End Sub

        Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
            ThermalCommand(&H10, &H0, &H5)
        End Sub
        Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
            ThermalCommand(&H10, &H0, &H6)
        End Sub

        Sub ThermalColourColour1() Implements Control.ThermalColourColour1
            ThermalCommand(&H10, &H0, &H8)
        End Sub
        Sub ThermalColourColour2() Implements Control.ThermalColourColour2
            ThermalCommand(&H10, &H0, &H9)
        End Sub
        Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
            ThermalCommand(&H10, &H0, &HA)
        End Sub
        Sub ThermalColourSepia() Implements Control.ThermalColourSepia
            ThermalCommand(&H10, &H0, &H7)
        End Sub
        Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
            ThermalCommand(&H10, &H0, &H4)
        End Sub
        Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
            ThermalCommand(&H10, &H0, &H3)
        End Sub
        Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
            ' Contrast is passed as the low value, with 0 as the high value; it must be between 0
            ' and 255 to fit the Byte parameter.
            ThermalCommand(&H14, &H0, Contrast)
        End Sub
        Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
            ' Splits a 16-bit value into high and low bytes using integer division and Mod, so
            ' 1000 gives 3 and 232.
            ThermalCommand(&H15, Brightness \ 256, Brightness Mod 256)
        End Sub

        Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
            ThermalCommand(&HC, &H0, &H0)
        End Sub
        Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            ' Same split as brightness: a period of 300 gives 1 and 44.
            ThermalCommand(&HD, FFCPeriod \ 256, FFCPeriod Mod 256)
        End Sub
        ''' <summary>
        ''' Converts text of comma-separated two-digit hex values into characters and transmits them
        ''' as one string, bypassing the wheel and the address. Each value must be exactly two
        ''' characters long and lie between 21 and 126 decimal, which is hex 15 to 7E. The first
        ''' violation shows a message and nothing is sent, because Transmit is reached only after
        ''' the final value passes. For example, "41,42,7E" sends A, B and ~.
        ''' </summary>
        Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            ' Cameset sends Hex command in the form 1,1,F1
            ' need to remove first 2 bytes to to send 1,1, F1
            Dim i As Integer
            Dim BStr As String
            Dim Temp As String = Nothing

            Data = Nothing
            For i = 1 To Len(Command)
                ' Digits and upper-case A to F build the current value; any other character, not
                ' only a comma, closes it. A space after a comma therefore closes an empty value
                ' and fails the length check, and lower-case hex such as 4a fails because the "a"
                ' counts as a separator.
                If IsNumeric(Mid(Command, i, 1)) Or Mid(Command, i, 1) Like "[A-F]" Then
                    Temp = Temp + Mid(Command, i, 1)
                Else
                    ' must have hit a comma
                    'Check that current string is 2 chars long
                    If Len(Temp) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    End If
                    ' check that BStr is in HEx range
                    If (Val("&H" + Temp) >= 21) And (Val("&H" + Temp) <= 126) Then
                        ' Temp is reset only after a value is accepted, which lets the next value
                        ' start empty.
                        Data = Data + Chr(Val("&H" + Temp))
                        Temp = Nothing
                    Else
                        MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    End If
                End If

            Next i
            ' covers final byte data
            If Len(Temp) <> 2 Then
                ' The last value has no trailing comma, so it is checked here. Text ending in a
                ' comma leaves Temp empty and is rejected.
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            End If
            If (Val("&H" + Temp) >= 21) And (Val("&H" + Temp) <= 126) Then
                Data = Data + Chr(Val("&H" + Temp))
                Temp = Nothing
                ' The whole command is sent in a single Transmit call.
                Communications.Transmit(Data)
            Else
                MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            End If

        End Sub
        ''' <summary>
        ''' Prepares the shared forms for this class. It sets up the port at 9600 baud with no
        ''' parity, passing 8 and 2 as the remaining arguments. It then enables the controls for
        ''' functions this class acts on and disables many whose methods here are empty, such as
        ''' thermal, captions, motor test, timers and the preset command tables. The baud list is
        ''' rebuilt with the six rates SetMicComms understands, with 9600 selected.
        ''' </summary>
        Sub SetupForm() Implements Control.SetupForm

            ' EnableListChanges stays False from here until the last line, covering the baud list
            ' being cleared, refilled and set to 9600.
            Camset.EnableListChanges = False

            Camset.SetupCommPort(9600, IO.Ports.Parity.None, 8, 2)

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
            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False
            AuxQuickStart.MenuButton.Enabled = True
            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True
            AuxQuickStart.OnScreenDataCheck.Enabled = False
            AuxQuickStart.AutoPanCheck.Enabled = True
            AuxQuickStart.DZCheck.Enabled = False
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

            Camset.CamsetBaudRateList.Enabled = True
            ' The list is cleared before the rates are added, so repeated calls do not duplicate
            ' entries. The strings must match the Case labels in SetMicComms.
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("1200")
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.Items.Add("19200")
            Camset.CamsetBaudRateList.Items.Add("38400")
            Camset.CamsetBaudRateList.SelectedItem = "9600"

            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = True

            MicSettings.MicProtocolList.Enabled = True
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
            ' Positions 1 to 8 are enabled and 9 to 12 disabled, so LearnMultiAlarmPos is reached
            ' for alarms 1 to 8, which map to presets 50 to 57.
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
            ' The rotation analyser is set to auto mode and then locked, since all of its controls
            ' are disabled here.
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
            ' Restored here, at the end of the method.
            Camset.EnableListChanges = True

        End Sub
        Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub
        ''' <summary>
        ''' Auto-home choices learn 204, 205, 215 or 206 through LearnPreset's data path.
        ''' SetAutoHomeTime below does nothing for this camera.
        ''' </summary>
        Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
            LearnPreset(AUTOHOME_PRESET1_PRESET)
        End Sub
        Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
            LearnPreset(AUTOHOME_SEQUENCE_PRESET)
        End Sub
        Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
            LearnPreset(AUTOHOME_PATTERN_PRESET)
        End Sub
        Sub AutoHomeOff() Implements Control.AutoHomeOff
            LearnPreset(AUTOHOME_OFF_PRESET)
        End Sub
        Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
            ' not supporteed on this camera
        End Sub
        Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux

        End Sub
        Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

        End Sub
        ''' <summary>
        ''' Returns Nothing.
        ''' </summary>
        Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            Dim Data As String = Nothing
            ReadSonySetCommand = Data
        End Function
        ''' <summary>
        ''' Offsets a 1-based number onto CAMERA_COMMAND_PRESET1 and calls it with GotoPreset, so 1
        ''' becomes 240 and 5 becomes 244. Each is sent through the data path with sub-code 7.
        ''' </summary>
        Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            GotoPreset(CAMERA_COMMAND_PRESET1 + (PresetNumber - 1))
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
        ''' <summary>
        ''' Returns 0, the Integer default, since no result is assigned. Privacy4DownloadZoneData
        ''' below likewise returns the default PrivacyZoneRecord.
        ''' </summary>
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

        ''' <summary>
        ''' IR illumination on and off learn 178 and 179, the lowest of the reserved setting
        ''' numbers.
        ''' </summary>
        Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub
        Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub
        ''' <summary>
        ''' Privacy mounting choices learn 182 to 185; SetupForm enables only the upright and canted
        ''' radios.
        ''' </summary>
        Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            LearnPreset(PRIVACY_UPRIGHT_PRESET)
        End Sub
        Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            LearnPreset(PRIVACY_CANTED_PRESET)
        End Sub
        Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            LearnPreset(PRIVACY_INVERTED_PRESET)
        End Sub

        Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            LearnPreset(PRIVACY_INVERTED_IR_PRESET)
        End Sub

        Sub EFlipOn() Implements Control.EFlipOn
            LearnPreset(E_FLIP_ON_PRESET)
        End Sub
        Sub EFlipOff() Implements Control.EFlipOff
            LearnPreset(E_FLIP_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Empty body, as are BrushedMotorParameter and ChangeSite below. SetupForm disables the
        ''' aux and brushed-motor controls and hides the site fields.
        ''' </summary>
        Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

        End Sub

        Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

        End Sub

        Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub

    End Class

End Module
