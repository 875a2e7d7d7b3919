' Drives a camera unit over a serial line by implementing the Control interface. Each command
' method builds an ASCII payload in the shared Data field. Send wraps that payload with start and
' end bytes, the address from Camset.CurrentAddress and a length character, then passes it to
' Transmit. Incoming bytes reach ReceiveData one at a time: while WaitForResponse is blocking they
' are appended raw to Response, and otherwise ReceiveData splits the stream into boot messages and
' sized replies using line-feed and carriage-return markers. Many settings are sent as reserved
' preset numbers through LearnPreset or GotoPreset, and readings are parsed from fixed character
' positions in Response and written straight onto the application's forms.
Imports System.IO.Ports

''' <summary>
''' The class sits in a module only as a container; its fields are instance fields, so each instance
''' keeps its own framing, reply and motion state.
''' </summary>
Module Panasonic_MIC_500_Module
    ''' <summary>
    ''' Reply parsing depends on ReceiveData being fed on the same instance that sent the request,
    ''' because Response, DataResponse and the framing fields are all per instance. Interface
    ''' members with empty bodies send nothing.
    ''' </summary>
    Public Class Panasonic_MIC_500
        Implements Control

        ''' <summary>
        ''' Scratch payload for the command being built. Each command method overwrites it before
        ''' calling Send. Send's parameter of the same name hides this field, so the framing added
        ''' there never changes it.
        ''' </summary>
        Private Data As String
        Private HexSpeed As String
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
        ''' Shared by ReceiveData and WaitForResponse. During a wait it collects every raw byte;
        ''' otherwise it holds the printable text of a boot message or the bytes of a reply being
        ''' framed. WaitForResponse clears it at the start of each wait, so callers must read their
        ''' fields from it before starting another wait.
        ''' </summary>
        Private Response As String
        ''' <summary>
        ''' Last byte handled by the framing path in ReceiveData. It is not updated while a wait is
        ''' capturing bytes or on the byte that starts a message, because both paths exit early. The
        ''' reply length is read from this byte paired with the current one.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Holds one of the MessageType constants. It is set by the byte that follows a line feed
        ''' and set back to nothing by every line feed.
        ''' </summary>
        Private MessageType As Byte
        ''' <summary>
        ''' Bytes of the current message counted so far. Reply counting starts at 2 because the line
        ''' feed and the first byte are already in Response when a reply begins; boot counting
        ''' starts at 0.
        ''' </summary>
        Private ReceiveCount As Integer
        ''' <summary>
        ''' Expected reply length, read from the fourth and fifth bytes of a reply. Until a new
        ''' reply reaches its fifth byte, it still holds the previous reply's value.
        ''' </summary>
        Private ResponseLength As Integer
        ''' <summary>
        ''' Set once a framed reply reaches ResponseLength bytes, and cleared by the next line feed.
        ''' </summary>
        Private ResponseSaved As Boolean
        ''' <summary>
        ''' Next PotTest step, written by SetPotTestControl. Each non-zero step puts it back to 0
        ''' after running once, so later calls return to polling.
        ''' </summary>
        Private PotTestControl As Integer
        Private CommsDirection As Byte = 2
        Private StartCommsSelection As Integer
        Private TestCancelled As Boolean
        Private XPos As Integer
        ''' <summary>
        ''' Returned by MaxPreset. Inside ProgramPresetTour, the parameter of the same name hides
        ''' this constant.
        ''' </summary>
        Private Const MaxPresetNo As Integer = 42
        'Start-up message bits
        Private Const MessageTypeNothing As Integer = 0
        ''' <summary>
        ''' A carriage return arriving right after a line feed marks the start of a boot message.
        ''' </summary>
        Private Const MessageTypeBoot As Integer = 1
        ''' <summary>
        ''' Any other byte arriving right after a line feed starts a reply to a request.
        ''' </summary>
        Private Const MessageTypeReply As Integer = 2
        ''' <summary>
        ''' True while WaitForResponse is blocking. ReceiveData then bypasses its framing entirely
        ''' and appends raw bytes to Response.
        ''' </summary>
        Private DataResponse As Boolean
        'Named presets
        Private Const MaxSpeed As Integer = 255
        ''' <summary>
        ''' Ordinary preset slot 1. LearnHomePosition and PotTest's "Set Pos 1" step therefore store
        ''' the same preset.
        ''' </summary>
        Private Const HOME_POSITION As Integer = 1
        ''' <summary>
        ''' Named presets of 64 or less, such as this one and 63 and 50, take the short-slot form in
        ''' LearnPreset and GotoPreset. Every higher number takes the other command form.
        ''' </summary>
        Private Const WASHWIPE_PRESET As Integer = 62
        Private Const AUTO_ALARM_GOTO_PRESET As Integer = 63
        Private Const MULTI_ALARM_PRESET As Integer = 50
        Private Const FIND_END_STOPS As Integer = 98
        Private Const SHOW_STARTUP_MESS As Integer = 99
        Private Const IR_ILLUMINATION_ON_PRESET As Integer = 178
        Private Const IR_ILLUMINATION_OFF_PRESET As Integer = 179
        Private Const E_FLIP_ON_PRESET As Integer = 180
        Private Const E_FLIP_OFF_PRESET As Integer = 181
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
        ''' PRIVACY_PRESET_START and PRIVACY_PRESET_END hold the same values as PRIVACY_SET_CURSOR
        ''' and PRIVACY_SET_WHOLE. The fifteen privacy constants below therefore fill 221 to 235
        ''' with one number each.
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
        ''' CallSonySetPreset adds PresetNumber - 1 to this value and passes the result to
        ''' GotoPreset, so command preset 1 calls preset 240.
        ''' </summary>
        Private Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Private Const CAMERA_COMMAND_PRESET10 As Integer = 250
        Private Const CAMERA_RECALIBRATE_PRESET As Integer = 251
        Private Const RESET_PRESETS_PRESET As Integer = 255
        ''' <summary>
        ''' Menu, start-up test, pattern and preset-tour numbers are all used with GotoPreset, never
        ''' with LearnPreset.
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
        ''' Percent speeds last given to Left/Right and Up/Down. ManualControl scales and sends both
        ''' on every call, even when that axis is stopped.
        ''' </summary>
        Private PanSpeed As Integer
        Private TiltSpeed As Integer

        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub
        Public Function GetPosition() As MICPosition Implements Control.GetPosition

        End Function
        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub
        ''' <summary>
        ''' Runs one step of the motor test per call, chosen by PotTestControl. Step 0 polls the
        ''' unit for a 62-byte status reply, then updates the running statistics, the labels, the
        ''' XML log and the graph. Steps 1 to 9 send one move, stop or preset command and then reset
        ''' the step to 0. Repeated calls therefore poll continuously, with whatever action
        ''' SetPotTestControl last queued run once in between.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest
            Dim CurrentPanSpeed As Integer
            Dim CurrentPanPWM As Integer
            Dim PanPosition As Integer
            Dim CurrentTiltSpeed As Integer
            Dim CurrentTiltPWM As Integer
            Dim TiltPosition As Integer
            Dim CurrentPSULevel As Integer
            Dim TestPSUValue As Single

            Select Case PotTestControl
                Case 0 'No movement
                    ' Fixed 15-character status request; Send chooses the length character "F" for
                    ' it.
                    Data = "0021F02:0022000"
                    Send(Data)
                    ' The wait succeeds only if 62 raw bytes arrive within 500 ms. Positions below
                    ' count from the first captured byte, so a stray byte received before the
                    ' reply shifts every field.
                    If WaitForResponse(500, 62) = True Then
                        ' Each field is four hex characters parsed with Val and an &H prefix. For
                        ' example, "01F4" at position 39 gives a pan position of 500.
                        PanPosition = Val("&H" & Mid(Response, 39, 4))
                        TiltPosition = Val("&H" & Mid(Response, 55, 4))
                        CurrentPanPWM = Val("&H" & Mid(Response, 35, 4))
                        CurrentTiltPWM = Val("&H" & Mid(Response, 51, 4))
                        CurrentPanSpeed = Val("&H" & Mid(Response, 31, 4))
                        CurrentTiltSpeed = Val("&H" & Mid(Response, 47, 4))
                        CurrentPSULevel = Val("&H" & Mid(Response, 59, 4))
                        ' The scale depends on the control card chosen in MotorTestSettings. A raw
                        ' level of 240 shows as 4.80 V for the 6E card (240 × 2 / 100) and as
                        ' 11.95 V otherwise (240 × 0.04981).
                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
                            TestPSUValue = CurrentPSULevel * 2 / 100
                        Else
                            TestPSUValue = CurrentPSULevel * 0.04981
                        End If
                        ' Minimum and maximum PWM are kept on Camset, so they carry over between
                        ' calls and are never reset in this class.
                        If CurrentPanPWM < Camset.MinPanPWM Then
                            Camset.MinPanPWM = CurrentPanPWM
                        End If
                        If CurrentPanPWM > Camset.MaxPanPWM Then
                            Camset.MaxPanPWM = CurrentPanPWM
                        End If
                        If CurrentTiltPWM < Camset.MinTiltPWM Then
                            Camset.MinTiltPWM = CurrentTiltPWM
                        End If
                        If CurrentTiltPWM > Camset.MaxTiltPWM Then
                            Camset.MaxTiltPWM = CurrentTiltPWM
                        End If
                        ' PotTestReading and PWMCount rise together here. PotTestReading is the x
                        ' value passed to the graph, and PWMCount is the divisor for both
                        ' averages.
                        Camset.PotTestReading += 1
                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += CurrentPanPWM
                        Camset.TiltPWMTotal += CurrentTiltPWM
                        ' Running averages: pan PWM readings of 100 and then 120 give a total of
                        ' 220, a count of 2 and an average of 110.
                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount
                        ' Format with an empty pattern gives the general number form, so the raw
                        ' integers are shown as they are.
                        MotorTestMain.PanPosLabel.Text = Format(PanPosition, "")
                        MotorTestMain.PanPWMLabel.Text = Format(CurrentPanPWM, "")
                        MotorTestMain.PanSpeedLabel.Text = Format(CurrentPanSpeed, "")
                        MotorTestMain.TiltPosLabel.Text = Format(TiltPosition, "")
                        MotorTestMain.TiltPWMLabel.Text = Format(CurrentTiltPWM, "")
                        MotorTestMain.TiltSpeedLabel.Text = Format(CurrentTiltSpeed, "")
                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")
                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")
                        MotorTestMain.PSULevelLabel.Text = Format(TestPSUValue, "0.00") & " V"
                        ' Each successful poll is logged to XML and plotted with exactly the
                        ' values just written to the labels.
                        MotorTestMain.WritePotTestToXML(CInt(Camset.PWMCount), PanPosition, CurrentPanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, CurrentTiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, TestPSUValue)
                        MotorTestMain.PlotGraph(Camset.PotTestReading, PanPosition, CurrentPanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, CurrentTiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, TestPSUValue)
                    Else
                        ' On a timeout the step pauses for a second before the next poll and drops
                        ' the partial capture. The statistics are left untouched.
                        Camset.Delay(1000)
                        Response = ""
                    End If
                Case 1 'Tilt Up
                    ' The speed trackbar value is passed as a percentage to the move methods. The
                    ' 19-byte wait is the reply size used after the other single commands, and its
                    ' result is ignored.
                    Up(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    WaitForResponse(500, 19)
                    PotTestControl = 0
                Case 2 'Tilt Down
                    Down(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    WaitForResponse(500, 19)
                    PotTestControl = 0
                Case 3 'Pan Left
                    Left(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    WaitForResponse(500, 19)
                    PotTestControl = 0
                Case 4 'Pan Right
                    Right(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    WaitForResponse(500, 19)
                    PotTestControl = 0
                Case 5 'Stop
                    ' StopMic sends two commands, and this wait asks for 38 bytes, twice the 19
                    ' read after a single move.
                    StopMic()
                    WaitForResponse(500, 38)
                    PotTestControl = 0
                Case 6 'Set Pos 1
                    ' Preset steps do no waiting of their own; LearnPreset and GotoPreset each
                    ' wait for 38 bytes.
                    LearnPreset(1)
                    PotTestControl = 0
                Case 7 'Set Pos 2
                    LearnPreset(2)
                    PotTestControl = 0
                Case 8 'Go to Pos 1
                    GotoPreset(1)
                    PotTestControl = 0
                Case 9 'Go to Pos 2
                    GotoPreset(2)
                    PotTestControl = 0
            End Select
        End Sub

        ''' <summary>
        ''' Called once for each received byte, and every byte is first logged through
        ''' Communications.Receive. Outside a wait it runs a small framing machine: a line feed ends
        ''' any message, and the byte after a line feed starts a boot message (carriage return) or a
        ''' reply (anything else). Boot text keeps only printable bytes, and a reply's length comes
        ''' from its fourth and fifth bytes read as two hex digits.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim StartSearchPoint As Integer = 0
            Dim SiteRead As String
            Dim CharCount2 As Integer

            SiteRead = ""
            Communications.Receive(CharToHex(Receive)) 'Decode received byte
            ' During a wait, MessageType, ReceiveCount and PreviousByte are left as they were.
            ' Framing resumes from that same state once the wait ends.
            If DataResponse = True Then
                'Holding response
                Response = Response & Chr(Receive)
                Exit Sub
            End If
            ' A line feed always closes the current message. For a boot message, the text gathered
            ' so far is published before the reset.
            If Receive = 10 Then
                If MessageType = MessageTypeBoot Then
                    'Serious error, a LF should never come before end of CR or 64 bytes
                    StartSearchPoint = InStr(Response, "ID is:")
                    If StartSearchPoint > 0 Then 'Decode the current address if possible
                        For CharCount2 = 1 To 3
                            If Mid(Response, StartSearchPoint + 5 + CharCount2, 1) Like "[0-9]" Then
                                SiteRead = SiteRead & Mid(Response, StartSearchPoint + 5 + CharCount2, 1)
                            End If
                        Next
                        ' The boot display is cleared only when the marker is found. It then shows
                        ' the line carrying the address plus every boot line that follows.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = SiteRead
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbNewLine
                End If
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' A message can start only on the byte right after a line feed. The early exit leaves
            ' PreviousByte at 10, but because MessageType is no longer nothing, this branch does
            ' not fire again on the next byte.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then
                If Receive = 13 Then
                    'A boot message is starting
                    MessageType = MessageTypeBoot
                    ' The carriage return that opens a boot message is not stored.
                    ReceiveCount = 0
                Else
                    'A reply to an info request is starting
                    MessageType = MessageTypeReply
                    ' The line feed is put back at the front, so reply positions count it as byte
                    ' 1.
                    Response = Chr(PreviousByte) & Chr(Receive)
                    ReceiveCount = 2
                End If
                Exit Sub
            End If
            If MessageType = MessageTypeBoot Then
                'Decoding a bootup message
                If Receive >= 32 And Receive <= 127 Then
                    'Valid character
                    Response = Response & Chr(Receive)
                End If
                'Count number of bytes
                ReceiveCount = ReceiveCount + 1
            End If
            If MessageType = MessageTypeReply Then
                'Decoding a request response
                Response = Response & Chr(Receive)
                ReceiveCount = ReceiveCount + 1
                ' At the fifth byte, the fourth and fifth are read as two hex digits. Bytes "1"
                ' and "3" give a length of 19, which counts the leading line feed.
                If ReceiveCount = 5 Then
                    'Length is PrevByte + Receive in hex
                    ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                End If
                ' Checked on every byte. Before the fifth byte, ResponseLength still holds the
                ' previous reply's value. If the length bytes are not hex, Val gives 0, the count
                ' never matches, and the reply stays open until the next line feed.
                If ReceiveCount = ResponseLength Then
                    'All bytes have now been received
                    ResponseSaved = True
                    ' The completed reply is shown in the status label as comma-separated hex, the
                    ' same display WaitForResponse produces.
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For CharCount2 = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, CharCount2, 1))) & ","
                    Next
                End If
            End If
            ' Not reached when a message starts or during a wait, because both of those paths exit
            ' earlier.
            PreviousByte = Receive
        End Sub

        ''' <summary>
        ''' Returns True when the last character equals the XOR of all earlier characters plus 128.
        ''' For "AB" followed by the character with code 131: 65 XOR 66 = 3, and 3 + 128 = 131, so
        ''' the result is True.
        ''' </summary>
        Public Function CheckCS(ByVal Command As String) As Boolean
            Dim CharCount As Byte
            Dim CheckSum As Byte

            ' CharCount and CheckSum are Bytes. While every character code is below 128 the XOR
            ' stays below 128, so adding 128 keeps the sum within 128 to 255.
            For CharCount = 1 To Len(Command) - 1
                CheckSum = CheckSum Xor Asc(Mid(Command, CharCount, 1))
            Next
            CheckSum = CheckSum + 128
            ' For an empty string the loop is skipped and Mid is called with start 0, which raises
            ' an ArgumentException.
            If CheckSum = Asc(Mid(Command, Len(Command), 1)) Then
                CheckCS = True
            Else
                CheckCS = False
            End If
        End Function

        ''' <summary>
        ''' Blocks the caller, pumping Windows messages, until at least NumberOfBytes raw bytes
        ''' arrive or WaitmS passes, and returns True only in the first case. Response then holds
        ''' everything received, possibly more than asked for, and callers read fields from it by
        ''' 1-based position. A call made while another wait runs returns False at once.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
            Dim CharCount2 As Integer
            Dim StartWait As Double

            If DataResponse = True Then
                Exit Function
            End If
            ' The flag is raised before Response is cleared, so ReceiveData appends every later
            ' byte unframed and the count below sees the reply from its first byte.
            DataResponse = True
            ' Any bytes that arrived before this call are discarded.
            Response = ""
            ' DateAndTime.Timer counts seconds since midnight, so the limit is in seconds: 500 ms
            ' gives 0.5.
            StartWait = DateAndTime.Timer
            ' Adding 86400 and taking Mod 86400 handles Timer's rollover at midnight. A start of
            ' 86399.8 and a current value of 0.1 give 0.3 elapsed seconds instead of a negative
            ' number.
            While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - StartWait + 86400) Mod 86400) < WaitmS / 1000
                ' DoEvents lets queued events run during the wait, including clicks that call back
                ' into this object. A nested wait returns False at once and leaves Response and
                ' DataResponse to the outer wait.
                Application.DoEvents()
            End While
            ' Receiving more bytes than requested still counts as success, and the extra bytes
            ' stay in Response for the caller.
            If Len(Response) >= NumberOfBytes Then

                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For CharCount2 = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, CharCount2, 1))) & ","
                Next
                WaitForResponse = True
            Else
                WaitForResponse = False
            End If
            ' Clearing the flag hands later bytes back to the framing in ReceiveData, which
            ' continues with the message state it had before the wait.
            DataResponse = False
        End Function

        ''' <summary>
        ''' Only stores the step; nothing is sent until PotTest next runs.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Universal_Camset.Control.SetPotTestControl
            PotTestControl = Control
        End Sub
        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            MaxPreset = MaxPresetNo
        End Function

        ''' <summary>
        ''' Presets 1 to 64 use the 15-character command with the slot number minus one, so preset 1
        ''' is sent as CharToHex(0). Higher numbers, such as the menu (85) or the tour starts (93 to
        ''' 96), use the short "90310" form carrying the number itself. Both forms then wait for a
        ''' 38-byte reply, and its result is not checked.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            If Preset <= 64 Then
                Data = "00219F0:0022" & CharToHex(Preset - 1) & "0"
            Else
                Data = "90310" & CharToHex(Preset)
            End If
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 38)
        End Sub

        ''' <summary>
        ''' Stores a preset or, for reserved numbers, triggers a setting. Up to 64, the slot sent is
        ''' Preset + 99, with SHOW_STARTUP_MESS used as the offset: preset 1 goes as CharToHex(100),
        ''' and LearnWashPos's 62 goes as CharToHex(161). Above 64, the number plus 299 is passed to
        ''' IntToHex and characters 2 to 4 are kept. For PAN_REVERSE_ON_PRESET 194 the sum is 493,
        ''' which gives "1ED" if IntToHex returns four hex digits.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            If Preset <= 64 Then
                Data = "00219F0:0022" & CharToHex(Preset + SHOW_STARTUP_MESS) & "0"
            Else
                Data = "9031" & Mid(IntToHex(Preset + 299), 2, 3)
            End If
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 38)
        End Sub

        ''' <summary>
        ''' Builds one move command from the current flags: "D8", one direction character, then the
        ''' scaled pan speed and the scaled tilt speed. The flags persist between calls, so Up(50)
        ''' followed by Left(30) sends the tilt-up, pan-left code "9" with ScaleSpeed(30) and
        ''' ScaleSpeed(50). Only StopMic clears the flags, and no reply is awaited here.
        ''' </summary>
        Public Sub ManualControl()
            Dim SpeedData As Integer = 0
            Data = "D8"
            ' Pan is tested first and tilt second, giving nine direction characters: three with
            ' pan stopped and six with pan moving.
            If PanOn = False Then
                'Pan Stopped
                If TiltOn = False Then
                    Data = Data & "1" 'Tilt Off, Pan Off
                Else
                    If TiltDown = True Then
                        Data = Data & "E" 'Tilt Down, Pan Off
                    Else
                        Data = Data & "A" 'Tilt Up, Pan Off
                    End If
                End If
            Else
                If TiltOn = False Then
                    If PanRight = True Then
                        Data = Data & "C" 'Tilt Off, Pan Right
                    Else
                        Data = Data & "8" 'Tilt Off, Pan Left
                    End If
                Else
                    If PanRight = True Then
                        If TiltDown = True Then
                            Data = Data & "D" 'Tilt Down, Pan Right
                        Else
                            Data = Data & "B" 'Tilt Up, Pan Right
                        End If
                    Else
                        If TiltDown = True Then
                            Data = Data & "F" 'Tilt Down, Pan Left
                        Else
                            Data = Data & "9" 'Tilt Up, Pan Left
                        End If
                    End If
                End If
            End If

            ' Speeds always go in pan-then-tilt order, so even the stop code "1" carries the last
            ' speeds given.
            Data = Data & CharToHex(ScaleSpeed(PanSpeed))
            Data = Data & CharToHex(ScaleSpeed(TiltSpeed))
            Send(Data)

        End Sub

        ''' <summary>
        ''' Maps a 0 to 100 percentage onto 1 to 255. 100 gives 255, 0 or any negative value is
        ''' raised to 1, and values above 100 are capped, so 200 (which would give 510) also sends
        ''' 255. The Double product is rounded when it is stored in the Integer result.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            ScaleSpeed = (2.55 * SpeedPercent)
            If ScaleSpeed < 1 Then
                ScaleSpeed = 1
            End If
            If ScaleSpeed > 255 Then
                ScaleSpeed = 255
            End If
        End Function

        ''' <summary>
        ''' Frames a payload as STX, "AD", the hex address, ";GC", a length character, ":", the
        ''' payload and ETX, then passes it to Transmit. The address is read through Val from
        ''' Camset.CurrentAddress, so non-numeric text gives address 0. For example, "2021224" sent
        ''' to address 5 becomes STX, "AD", CharToHex(5), ";GC7:2021224", ETX.
        ''' </summary>
        Public Sub Send(ByVal Data As String)
            'Format the Data and start transmission to the MIC 
            Dim SiteText1 As String
            Dim LenText As String

            'Sending
            SiteText1 = CharToHex(Val(Camset.CurrentAddress.Text))
            ' The length character is looked up from the payload length, and lengths 22 and 30
            ' share "N". Any length not listed falls back to "7", including the 3-character "W"
            ' and "q" commands and the 13-character camera power commands.
            Select Case Len(Data)
                Case 7
                    LenText = "7"
                Case 15
                    LenText = "F"
                Case 22, 30
                    LenText = "N"
                Case 38
                    LenText = "V"
                Case 46
                    LenText = "^"
                Case 54
                    LenText = "f"
                Case 62
                    LenText = "n"
                Case 70
                    LenText = "v"
                Case 78
                    LenText = "~"
                Case 86
                    LenText = "("
                Case Else
                    LenText = "7"
            End Select

            Data = Chr(2) & "AD" & SiteText1 & ";" & "GC" & LenText & ":" & Data & Chr(3)
            Transmit(Data)
        End Sub

        ''' <summary>
        ''' Sets only the tilt flags and speed. Pan state from an earlier Left or Right is kept, so
        ''' the two axes combine into a diagonal move.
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

        ''' <summary>
        ''' Same pattern as Up and Down, but for the pan axis; tilt state from an earlier Up or Down
        ''' is kept.
        ''' </summary>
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
        ''' Clears the pan and tilt flags, so ManualControl sends the stop code "1" with the last
        ''' speeds, and then a second fixed command follows. No reply is awaited here; PotTest's
        ''' stop step does its own 38-byte wait.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic
            PanOn = False
            TiltOn = False
            StopIris = True
            FocusOn = False
            ManualControl()
            Data = "2021224"
            Send(Data)
        End Sub

        ''' <summary>
        ''' The zoom, focus, iris, auto-focus, wiper, washer and IR commands are all fixed
        ''' 7-character payloads. Each is followed by a 19-byte wait whose result is ignored.
        ''' </summary>
        Public Sub ZoomIn() Implements Control.ZoomIn
            Data = "2021228"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub

        Public Sub ZoomOut() Implements Control.ZoomOut
            Data = "202122C"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub

        ''' <summary>
        ''' Also ticks ManualFocusRadio on the quick-start form. PanasonicMenuValUp and
        ''' PanasonicMenuValDown call FocusNear and FocusFar, so menu value changes tick the radio
        ''' too.
        ''' </summary>
        Public Sub FocusNear() Implements Control.FocusNear
            Data = "202126E"
            Send(Data)
            AuxQuickStart.ManualFocusRadio.Checked = True
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub

        Public Sub FocusFar() Implements Control.FocusFar
            Data = "202126A"
            Send(Data)
            AuxQuickStart.ManualFocusRadio.Checked = True
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        ''' <summary>
        ''' Also ticks ManualIrisRadio. PanasonicMenuPosUp and PanasonicMenuPosDown reuse IrisOpen
        ''' and IrisClose, so menu cursor moves tick the radio as well.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            Data = "0021002"
            Send(Data)
            AuxQuickStart.ManualIrisRadio.Checked = True
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        Public Sub IrisClose() Implements Control.IrisClose
            Data = "0021003"
            Send(Data)
            AuxQuickStart.ManualIrisRadio.Checked = True
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        ''' <summary>
        ''' Unlike the manual iris commands, this leaves the quick-start radios unchanged.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            Data = "0021005"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        Public Sub ManualIris() Implements Control.ManualIris
            'Called with auto-iris and auto-focus turned off can operate iris and focus separately
        End Sub
        Public Sub AutoFocus() Implements Control.AutoFocus
            Data = "2021A1A"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        Public Sub ManualFocus() Implements Control.ManualFocus
            'Called with auto-iris and auto-focus turned off can operate iris and focus separately
        End Sub
        ''' <summary>
        ''' Chooses the command from the checkbox state at the moment of the call: checked sends the
        ''' code ending in 0, unchecked the code ending in 1.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper
            If AuxQuickStart.WiperCheck.Checked Then
                Data = "2021000"
                Send(Data)
            Else
                Data = "2021001"
                Send(Data)
            End If
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        Public Sub PTZScale() Implements Control.PTZScale
            'Not on Panasonic cameras
        End Sub
        ''' <summary>
        ''' Same checkbox-driven choice as Wiper, using WasherCheck.
        ''' </summary>
        Public Sub Washer() Implements Control.Washer
            If AuxQuickStart.WasherCheck.Checked Then
                Data = "2021160"
                Send(Data)
            Else
                Data = "2021161"
                Send(Data)
            End If
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        ''' <summary>
        ''' Same checkbox-driven choice as Wiper, using IRCheck.
        ''' </summary>
        Public Sub IR() Implements Control.IR
            If AuxQuickStart.IRCheck.Checked Then
                Data = "0021040"
                Send(Data)
            Else
                Data = "0021041"
                Send(Data)
            End If
            WaitForResponse(Camset.DefaultWait, 19)
        End Sub
        ''' <summary>
        ''' Resends the current movement command unchanged; SetupForm disables the digital zoom
        ''' checkbox for this class.
        ''' </summary>
        Public Sub DigitalZoom() Implements Control.DigitalZoom
            ManualControl()
        End Sub
        ''' <summary>
        ''' Resends the current movement command unchanged; SetupForm disables the auto pan checkbox
        ''' for this class.
        ''' </summary>
        Public Sub AutoPan() Implements Control.AutoPan
            ManualControl()
        End Sub

        ''' <summary>
        ''' These settings have no command of their own. Each learns a reserved preset number above
        ''' 64, so LearnPreset sends its long form and waits for 38 bytes.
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

        ''' <summary>
        ''' SetupForm disables both camera power radios for this class; the payload is 13
        ''' characters, so Send gives it the fallback length character.
        ''' </summary>
        Public Sub CameraPowerOn() Implements Control.CameraPowerOn
            'Camera Power On (Turn On Analog Video ONLY)
            Data = "r8101040002FF"
            Send(Data)
        End Sub
        Public Sub CameraPowerOff() Implements Control.CameraPowerOff
            'Camera Power Off (Turn Off Analog Video ONLY)
            Data = "r8101040003FF"
            Send(Data)
        End Sub
        Public Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub
        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub
        ''' <summary>
        ''' Polls six readings in turn, with the index placed in the request: 0 to 2 are current,
        ''' maximum and minimum temperature, and 3 to 5 the same for humidity. Each poll waits up to
        ''' 500 ms for 36 bytes. A timed-out reading leaves its label unchanged and the loop moves
        ''' on.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim CountPoll As Byte

            For CountPoll = 0 To 5
                Data = "0021F01:0022" & CharToHex(CountPoll) & "0"
                Send(Data)
                If WaitForResponse(500, 36) = True Then
                    Select Case CountPoll
                        Case 0 'Current Temperature
                            ' Four hex characters at position 27 hold tenths of a degree with a 40
                            ' offset: "0258" is 600, shown as 20.
                            TemperatureTimers.CurrentTempLabel.Text = (Val("&H" & Mid(Response, 27, 4)) / 10) - 40
                        Case 1 'Max Temperature
                            TemperatureTimers.MaxTempLabel.Text = (Val("&H" & Mid(Response, 27, 4)) / 10) - 40
                        Case 2 'Min Temperature
                            TemperatureTimers.MinTempLabel.Text = (Val("&H" & Mid(Response, 27, 4)) / 10) - 40
                        Case 3 'Current Humidity
                            ' Humidity has no offset: "01F4" is 500 tenths, shown as 50.
                            TemperatureTimers.CurrentHumidityLabel.Text = Val("&H" & Mid(Response, 27, 4)) / 10
                        Case 4 'Max Humidity
                            TemperatureTimers.MaxHumidityLabel.Text = Val("&H" & Mid(Response, 27, 4)) / 10
                        Case 5 'Min Humidity
                            TemperatureTimers.MinHumidityLabel.Text = Val("&H" & Mid(Response, 27, 4)) / 10
                    End Select
                End If
            Next

        End Sub
        ''' <summary>
        ''' Polls indices 7 to 13, one per usage counter, with the same request pattern
        ''' GetTempHumidity uses; ClearStatistics sends that pattern with 06 in the index slot. Each
        ''' 36-byte reply carries days as four hex characters at position 27, and hours, minutes and
        ''' seconds as two characters each at positions 31, 33 and 35.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim CharCount1 As Byte
            Dim CurrentDays As Integer
            Dim CurrentHours As Integer
            Dim CurrentMinutes As Integer
            Dim CurrentSeconds As Integer

            For CharCount1 = 7 To 13
                Data = "0021F01:0022" & CharToHex(CharCount1) & "0"
                Send(Data)
                If WaitForResponse(500, 36) = True Then
                    CurrentDays = Val("&H" & Mid(Response, 27, 4))
                    CurrentHours = Val("&H" & Mid(Response, 31, 2))
                    CurrentMinutes = Val("&H" & Mid(Response, 33, 2))
                    CurrentSeconds = Val("&H" & Mid(Response, 35, 2))
                    Select Case CharCount1
                        Case 7 'Since-Built
                            ' Days are split into weeks and remaining days, so 20 days shows "02"
                            ' weeks and "06" days. The "0#" pattern pads each value to two digits.
                            TemperatureTimers.SinceBuiltW.Text = Format((CurrentDays \ 7), "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format((CurrentDays Mod 7), "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(CurrentHours, "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(CurrentMinutes, "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(CurrentSeconds, "0#")
                        Case 8 'Turn on tour
                            TemperatureTimers.OnTourW.Text = Format((CurrentDays \ 7), "0#")
                            TemperatureTimers.OnTourD.Text = Format((CurrentDays Mod 7), "0#")
                            TemperatureTimers.OnTourH.Text = Format(CurrentHours, "0#")
                            TemperatureTimers.OnTourM.Text = Format(CurrentMinutes, "0#")
                            TemperatureTimers.OnTourS.Text = Format(CurrentSeconds, "0#")
                        Case 9 'Panning
                            TemperatureTimers.PanningW.Text = Format((CurrentDays \ 7), "0#")
                            TemperatureTimers.PanningD.Text = Format((CurrentDays Mod 7), "0#")
                            TemperatureTimers.PanningH.Text = Format(CurrentHours, "0#")
                            TemperatureTimers.PanningM.Text = Format(CurrentMinutes, "0#")
                            TemperatureTimers.PanningS.Text = Format(CurrentSeconds, "0#")
                        Case 10 'Tilting
                            TemperatureTimers.TiltingW.Text = Format((CurrentDays \ 7), "0#")
                            TemperatureTimers.TiltingD.Text = Format((CurrentDays Mod 7), "0#")
                            TemperatureTimers.TiltingH.Text = Format(CurrentHours, "0#")
                            TemperatureTimers.TiltingM.Text = Format(CurrentMinutes, "0#")
                            TemperatureTimers.TiltingS.Text = Format(CurrentSeconds, "0#")
                        Case 11 'Stationary
                            TemperatureTimers.StationaryW.Text = Format((CurrentDays \ 7), "0#")
                            TemperatureTimers.StationaryD.Text = Format((CurrentDays Mod 7), "0#")
                            TemperatureTimers.StationaryH.Text = Format(CurrentHours, "0#")
                            TemperatureTimers.StationaryM.Text = Format(CurrentMinutes, "0#")
                            TemperatureTimers.StationaryS.Text = Format(CurrentSeconds, "0#")
                        Case 12 'Wiping
                            TemperatureTimers.WipingW.Text = Format((CurrentDays \ 7), "0#")
                            TemperatureTimers.WipingD.Text = Format((CurrentDays Mod 7), "0#")
                            TemperatureTimers.WipingH.Text = Format(CurrentHours, "0#")
                            TemperatureTimers.WipingM.Text = Format(CurrentMinutes, "0#")
                            TemperatureTimers.WipingS.Text = Format(CurrentSeconds, "0#")
                        Case 13 'IR
                            TemperatureTimers.IRW.Text = Format((CurrentDays \ 7), "0#")
                            TemperatureTimers.IRD.Text = Format((CurrentDays Mod 7), "0#")
                            TemperatureTimers.IRH.Text = Format(CurrentHours, "0#")
                            TemperatureTimers.IRM.Text = Format(CurrentMinutes, "0#")
                            TemperatureTimers.IRS.Text = Format(CurrentSeconds, "0#")
                    End Select
                End If
            Next

        End Sub
        ''' <summary>
        ''' Sent without waiting for a reply; SetupForm disables the clear button for this class.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = "0021F01:0022060"
            Send(Data)
        End Sub
        ''' <summary>
        ''' Sends "[00" followed by the hex character code of each digit, so "42" becomes "[003432"
        ''' because '4' is 52, which is 34 hex. Any non-digit shows a message and nothing is sent.
        ''' An empty serial sends just "[00".
        ''' </summary>
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
            Dim CharCount As Byte

            Data = "[00"
            For CharCount = 1 To Len(Serial)
                If Mid(Serial, CharCount, 1) Like "[0-9]" Then
                    Data = Data & Hex(Asc(Mid(Serial, CharCount, 1)))
                Else
                    MsgBox("Invalid Serial Number", , "Error")
                    Exit Sub
                End If
            Next
            Send(Data)
        End Sub
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
            'Done as part of GetMicSettings
        End Sub
        ''' <summary>
        ''' Alarms 1 to 8 map to presets 50 to 57, all below 65, so LearnPreset uses its short form.
        ''' SetupForm enables only the first eight position buttons.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub
        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            'No IntShutter on Panasonic
        End Sub
        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
            'No IntGain on Panasonic
        End Sub

        Public Sub LearnWashPos() Implements Control.LearnWashPos
            LearnPreset(WASHWIPE_PRESET)
        End Sub
        ''' <summary>
        ''' 63 is below 65, so this goes through LearnPreset's short form as slot 162.
        ''' </summary>
        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            'Search in Alarms on Panasonic
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub
        ''' <summary>
        ''' 98 and 99 are above 64, so FindEndStops and ShowBootMessage go through LearnPreset's
        ''' IntToHex form.
        ''' </summary>
        Public Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)
        End Sub
        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
            LearnPreset(SHOW_STARTUP_MESS)
        End Sub
        ''' <summary>
        ''' The relay byte is placed in the same 15-character request pattern, and no reply is
        ''' awaited. SetupForm disables the relay button for this class.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            Data = "0021F03:0022" & CharToHex(RelayData) & "0"
            Send(Data)
        End Sub
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
            'Not on Panasonic
        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            'Not on Panasonic
        End Sub

        ''' <summary>
        ''' Soft-stop and non-dwell corners are sent as reserved presets 200 to 203. SetupForm
        ''' enables the soft-stop buttons but disables the non-dwell ones.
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
        ''' Privacy actions map onto the reserved range 221 to 235 through LearnPreset. Masks on
        ''' uses PRIVACY_REPLACE_ALL, and masks off uses PRIVACY_UNCOVER_ALL.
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
        ''' Sends byte 1 and then byte 2 as two separate commands, with no wait between or after
        ''' them.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            Data = "2021E00:2022" & CharToHex(Byte1) & "0"
            Send(Data)
            Data = "2021E01:2022" & CharToHex(Byte2) & "0"
            Send(Data)
        End Sub
        ''' <summary>
        ''' Builds one caption command: "y", the caption type, a start position (row then column), a
        ''' colour code and 21 glyph codes. Position and colour are read from SettingsCaptions
        ''' radios in order, so the last checked one wins. With none checked, the defaults "0000"
        ''' and "00" stay.
        ''' </summary>
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
            Dim ColourCode As String = "00"
            Dim CharCount As Byte
            Dim Letter As String
            Dim HexLetter As String = "00"
            Dim StartPos As String = "0000"
            Dim CentringCode As String
            Dim RightCode As String

            'Caption type
            Data = "y" & CharToHex(CaptionType)
            'Position
            'Start Position can be top-left, top-centre, top-right, mid-left, mid-centre, mid-right, bottom-left, bottom-center, bottom-right
            'PELCO MICS ONLY HAVE 3 VERTICAL LINES NOT 4
            'Top row if line number = 0
            'Centre left if line number=0 or 5
            'Bottom right if 0, 5 or 10
            'Column number equates to number of characters
            'Horizontal centre = 12 minus half number of characters, right is 24 minus number of characters
            CentringCode = CharToHex(CInt(12 - Len(Caption) / 2))
            ' Right alignment starts 24 minus the caption length in, so a 5-character caption
            ' starts at column 19.
            RightCode = CharToHex(24 - Len(Caption))
            If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True Then
                StartPos = "0000"
            End If
            If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True Then
                StartPos = "00" & CentringCode
            End If
            If SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Then
                StartPos = "00" & RightCode
            End If
            If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True Then
                StartPos = "0500"
            End If
            If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True Then
                StartPos = "05" & CentringCode
            End If
            If SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Then
                StartPos = "05" & RightCode
            End If
            If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Then
                StartPos = "0A00"
            End If
            If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Then
                StartPos = "0A" & CentringCode
            End If
            If SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then
                StartPos = "0A" & RightCode
            End If
            Data = Data & StartPos
            'Colour
            If SettingsCaptions.CaptionColourWhiteRadio.Checked = True Then
                ColourCode = "00"
            End If
            If SettingsCaptions.CaptionColourYellowRadio.Checked = True Then
                ColourCode = "01"
            End If
            If SettingsCaptions.CaptionColourPurpleRadio.Checked = True Then
                ColourCode = "02"
            End If
            If SettingsCaptions.CaptionColourRedRadio.Checked = True Then
                ColourCode = "03"
            End If
            If SettingsCaptions.CaptionColourCyanRadio.Checked = True Then
                ColourCode = "04"
            End If
            If SettingsCaptions.CaptionColourGreenRadio.Checked = True Then
                ColourCode = "05"
            End If
            If SettingsCaptions.CaptionColourBlueRadio.Checked = True Then
                ColourCode = "06"
            End If
            Data = Data & ColourCode
            Dim Caption1 As String = Nothing
            For CharCount = 1 To Len(Caption)
                ' Like is case-sensitive under the default binary comparison, so only capitals
                ' match here: 'A' maps to 0 and 'Z' to 25. Digits '1' to '9' map to their
                ' character code minus 19, which is 30 to 38.
                If Mid(Caption, CharCount, 1) Like "[A-Z]" Then
                    'Capital Letter
                    HexLetter = CharToHex(Asc(Mid(Caption, CharCount, 1)) - 65)
                ElseIf Mid(Caption, CharCount, 1) Like "[1-9]" Then
                    'Numbers
                    HexLetter = CharToHex(Asc(Mid(Caption, CharCount, 1)) - 19)
                Else
                    'Check for special characters
                    Letter = Mid(Caption, CharCount, 1)
                    ' Zero and the listed punctuation use fixed codes written as hex text. Any
                    ' other character, lowercase letters included, becomes the space code 1B.
                    Select Case Letter
                        Case "0"
                            HexLetter = "27"
                        Case " "
                            HexLetter = "1B"
                        Case "-"
                            HexLetter = "4F"
                        Case "/"
                            HexLetter = "4E"
                        Case "."
                            HexLetter = "4C"
                        Case ","
                            HexLetter = "4D"
                        Case ":"
                            HexLetter = "4A"
                        Case "'"
                            HexLetter = "4B"
                        Case "?"
                            HexLetter = "1C"
                        Case "!"
                            HexLetter = "1D"
                        Case "&"
                            HexLetter = "1A"
                        Case Else 'Check for invalid characters, replace with a space
                            HexLetter = "1B"
                    End Select
                End If
                Caption1 = Caption1 & HexLetter
            Next
            'Fill the rest of the caption with spaces
            For CharCount = Len(Caption1) \ 2 To 20
                Caption1 = Caption1 & "1B"
            Next
            Data = Data & Caption1
            Send(Data)
        End Sub
        Public Sub ToggleCaptions() Implements Control.ToggleCaptions
            Data = "q20"
            Send(Data)
        End Sub
        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
            Data = "q04"
            Send(Data)
        End Sub
        ''' <summary>
        ''' Sector number, start and end are appended in that order after "B", and nothing is
        ''' awaited.
        ''' </summary>
        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
            Data = "B" & CharToHex(SectorNo)
            Data = Data & CharToHex(SectorStart)
            Data = Data & CharToHex(SectorEnd)
            Send(Data)
        End Sub

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

        End Sub

        ''' <summary>
        ''' 85 is above 64, so GotoPreset sends its short form carrying 85 itself.
        ''' </summary>
        Public Sub DisplayMenu() Implements Control.DisplayMenu
            GotoPreset(MENU_ON_PRESET)
        End Sub
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            GotoPreset(START_UP_TEST_PRESET)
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
        ''' <summary>
        ''' The alarm number sits between "l01" and four zero characters. DisableMatrixAlarm sends
        ''' the same layout with zeros in the alarm slot.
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
        ''' The channel is appended after a fixed prefix, and nothing is awaited.
        ''' </summary>
        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
            Data = "l020000" & CharToHex(Channel)
            Send(Data)
        End Sub

        ''' <summary>
        ''' Tour numbers 1 to 4 go to start presets 93 to 96; any other number sends nothing.
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
            If TourNumber = 1 Then
                GotoPreset(PRESET_TOUR_1_START_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PRESET_TOUR_2_START_PRESET)
            ElseIf TourNumber = 3 Then
                GotoPreset(PRESET_TOUR_3_START_PRESET)
            ElseIf TourNumber = 4 Then
                GotoPreset(PRESET_TOUR_4_START_PRESET)
            End If
        End Sub

        ''' <summary>
        ''' Only patterns 1 and 2 have play presets (87 and 90); any other number sends nothing.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_PLAY_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_PLAY_PRESET)
            End If
        End Sub

        ''' <summary>
        ''' Learns the tour's reserved preset, then sends the member list in blocks of eight, with
        ''' no waits between blocks. The MaxPresetNo parameter hides the class constant here.
        ''' </summary>
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
            Dim PresetCount As Byte
            Dim PresetData As Byte
            Dim CharCount As Byte

            ' Tours 1 to 6 select reserved presets 211 to 216.
            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
            ' Sends MaxPresetNo \ 8 + 1 blocks, each headed by "R00", the dwell and the block
            ' index, and numbers past MaxPresetNo become 0. For 10, block 0 lists 1 to 8 and block
            ' 1 lists 9, 10 and six zeros. For 16, a third block of all zeros follows, because 16
            ' \ 8 is 2.
            For PresetCount = 0 To MaxPresetNo \ 8
                Data = "R00" & CharToHex(Dwell) & CharToHex(PresetCount)
                For CharCount = 1 To 8
                    PresetData = CharCount + PresetCount * 8
                    If PresetData > MaxPresetNo Then
                        PresetData = 0
                    End If
                    Data = Data & CharToHex(PresetData)
                Next
                Send(Data)
            Next

        End Sub

        ''' <summary>
        ''' Recording starts through presets 89 and 92; any other number sends nothing.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_RECORD_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_RECORD_PRESET)
            End If
        End Sub

        ''' <summary>
        ''' Recording stops through presets 88 and 91; any other number sends nothing.
        ''' </summary>
        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_STOP_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_STOP_PRESET)
            End If

        End Sub

        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            'Not on Panasonic

        End Sub

        ''' <summary>
        ''' Returns False only when the user cancels the zero-address warning, which leaves the
        ''' default Boolean result. Otherwise it sends the change and returns True without waiting
        ''' for a reply. It does not update Camset.CurrentAddress, so Send keeps using the old
        ''' address until that field changes.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Setup As MsgBoxResult

            If NewAddress = 0 Then
                Setup = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", vbOKCancel, "Info")
                If Setup = vbCancel Then
                    Exit Function
                End If
            End If
            ' Values over 254 are replaced by 1, both in the command and in
            ' MicSettings.NewAddress.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", , "Info")
            End If
            Data = "0021F07:0022" & CharToHex(NewAddress) & "0"
            Send(Data)
            Return True
        End Function

        ''' <summary>
        ''' SetupForm disables the reset menu item for this class.
        ''' </summary>
        Public Sub ResetMic() Implements Control.ResetMic
            Data = "WFF"
            Send(Data)
        End Sub

        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
            Data = "W80"
            Send(Data)
        End Sub

        ''' <summary>
        ''' Packs protocol and baud into one byte and sends it, then sets the application's own
        ''' selections to the same values.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            Dim Data1 As Byte = 0


            ' Protocol codes 1 to 10 stay below 32, so they never overlap the baud part. An
            ' unlisted name leaves 0.
            Select Case Protocol
                Case Is = "FV"
                    Data1 = 1
                Case Is = "Bosch"
                    Data1 = 2
                Case Is = "Pelco D"
                    Data1 = 3
                Case Is = "Pelco P"
                    Data1 = 4
                Case Is = "VCL"
                    Data1 = 5
                Case Is = "AD"
                    Data1 = 6
                Case Is = "Kalatel"
                    Data1 = 7
                Case Is = "Panasonic"
                    Data1 = 8
                Case Is = "Vicon"
                    Data1 = 9
                Case Is = "Photoscan"
                    Data1 = 10
            End Select
            ' Baud rate adds multiples of 32, from 32 for 1200 up to 192 for 38400, so "Pelco D"
            ' (3) at "9600" gives 131. An unlisted rate adds nothing.
            Select Case BaudRate
                Case Is = "1200"
                    Data1 = Data1 + 32
                Case Is = "2400"
                    Data1 = Data1 + 64
                Case Is = "4800"
                    Data1 = Data1 + 96
                Case Is = "9600"
                    Data1 = Data1 + 128
                Case Is = "19200"
                    Data1 = Data1 + 160
                Case Is = "38400"
                    Data1 = Data1 + 192
                Case Else
                    Data1 = Data1 + 0
            End Select
            Data = "0021F08:0022" & CharToHex(Data1) & "0"
            Send(Data)
            ' After a 200 ms Camset.Delay, the baud and protocol lists on Camset are set to the
            ' values just sent.
            Camset.Delay(200)
            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol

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
        ''' Turns text such as "41 42" into the payload "AB" and sends it framed. Each pair of hex
        ''' characters becomes one character, and pairs are separated by any other character. Any
        ''' error shows a message and nothing is sent.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim CharCount As Integer
            Dim HexValue As String = Nothing
            Data = Nothing

            For CharCount = 1 To Len(Command)
                ' Decimal digits and uppercase A to F build the current pair. Any other character
                ' ends it, lowercase hex letters included.
                If IsNumeric(Mid(Command, CharCount, 1)) Or Mid(Command, CharCount, 1) Like "[A-F]" Then
                    HexValue = HexValue & Mid(Command, CharCount, 1)
                Else
                    ' A separator must close exactly two collected characters, so doubled spaces
                    ' or a single digit abort the whole command.
                    If Len(HexValue) <> 2 Then
                        MsgBox("Incorrectly Formated Command", , "Info")
                        Exit Sub
                    Else
                        ' The bounds 21 and 126 are decimal, so pairs from "15" up to "7E" pass.
                        If Val("&H" & HexValue) >= 21 And Val("&H" & HexValue) <= 126 Then
                            Data = Data & Chr(Val("&H" & HexValue))
                            HexValue = Nothing
                        Else
                            MsgBox("Invalid Hex Values", , "Info")
                            Exit Sub
                        End If
                    End If
                End If
            Next
            ' The last pair has no following separator and is checked here. A command that ends in
            ' a separator leaves nothing collected and is rejected.
            If Len(HexValue) <> 2 Then
                MsgBox("Incorrectly Formated Command", , "Info")
                Exit Sub
            Else
                If Val("&H" & HexValue) >= 21 And Val("&H" & HexValue) <= 126 Then
                    Data = Data & Chr(Val("&H" & HexValue))
                    HexValue = Nothing
                    Send(Data)
                Else
                    MsgBox("Invalid Hex Values", , "Info")
                    Exit Sub
                End If
            End If

        End Sub

        ''' <summary>
        ''' Prepares the application for this camera type. It opens the port through SetupCommPort
        ''' at 4800 with Parity.None from System.IO.Ports, then enables or disables controls across
        ''' the forms. Many of the disabled controls lead to members that are empty here, such as
        ''' the thermal, Privacy 4, EEPROM and comms-test ones.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            ' EnableListChanges stays False while the baud list is cleared, refilled and
            ' reselected, and is set back to True on the last line.
            Camset.EnableListChanges = False
            Camset.SetupCommPort(4800, Parity.None, 8, 1)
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
            ' The list is rebuilt with the six rates SetMicComms encodes, and 4800 is selected to
            ' match the port just opened.
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("1200")
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.Items.Add("19200")
            Camset.CamsetBaudRateList.Items.Add("38400")
            Camset.CamsetBaudRateList.SelectedItem = "4800"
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
            ' Multi-alarm position buttons 1 to 8 are enabled, matching presets 50 to 57 in
            ' LearnMultiAlarmPos; buttons 9 to 12 are disabled.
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
            ' The rotation analyser is put into auto mode before its controls are disabled.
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
            Camset.EnableListChanges = True
        End Sub

        Public Sub GetMicStatus() Implements Control.GetMicStatus
            'Not on Panasonic
        End Sub

        ''' <summary>
        ''' Auto-home choices are the reserved presets 204, 205, 215 and 206, all sent through
        ''' LearnPreset's long form.
        ''' </summary>
        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
            LearnPreset(AUTOHOME_PRESET1_PRESET)
        End Sub

        Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
            LearnPreset(AUTOHOME_SEQUENCE_PRESET)
        End Sub

        Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
            LearnPreset(AUTOHOME_PATTERN_PRESET)
        End Sub

        Public Sub AutoHomeOff() Implements Control.AutoHomeOff
            LearnPreset(AUTOHOME_OFF_PRESET)
        End Sub

        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
            'Not on Panasonic
        End Sub

        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
            'Not on Panasonic
        End Sub

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
            'Not on Panasonic
        End Sub


        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

            'Not on Panasonic
        End Function

        ''' <summary>
        ''' Every resulting number is at least 240, so GotoPreset sends its short form.
        ''' </summary>
        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)
        End Sub

        ''' <summary>
        ''' Uses the same 15-character request pattern as GotoPreset's short-slot form but sends
        ''' without waiting.
        ''' </summary>
        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
            Data = "00219F0:0022A20"
            Send(Data)
        End Sub

        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter
            Data = "00219F0:0022A30"
            Send(Data)
        End Sub

        ''' <summary>
        ''' Menu cursor keys reuse the iris commands, so each press also waits for 19 bytes and
        ''' ticks the manual iris radio.
        ''' </summary>
        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
            IrisOpen()
        End Sub

        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
            IrisClose()
        End Sub

        ''' <summary>
        ''' Menu value keys reuse the focus commands, so each press also waits for 19 bytes and
        ''' ticks the manual focus radio.
        ''' </summary>
        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
            FocusNear()
        End Sub

        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
            FocusFar()
        End Sub
        ''' <summary>
        ''' Returns the default 0, since no value is assigned.
        ''' </summary>
        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
            'Privacy 4 MIC not available on Panasonic
        End Function
        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
            'Privacy 4 MIC not available on Panasonic
        End Function

        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
            'Privacy 4 MIC not available on Panasonic
        End Sub

        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand
            'Privacy 4 MIC not available on Panasonic

        End Sub

        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand
            'Privacy 4 MIC not available on Panasonic
        End Sub

        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks
            'Privacy 4 MIC not available on Panasonic
        End Sub
        ''' <summary>
        ''' Reserved presets 178 to 185 cover IR illumination, the four privacy configurations and
        ''' electronic flip, all sent through LearnPreset. SetupForm disables the two inverted
        ''' privacy configuration radios.
        ''' </summary>
        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub
        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub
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
            'Not supported on Panasonic
        End Sub
        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
            'No Brushed motors for Panasonic
        End Sub
        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub
    End Class
End Module
