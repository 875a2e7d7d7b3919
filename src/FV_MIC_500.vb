' Drives a MIC pan, tilt and zoom unit over a serial link. Command methods put an ASCII payload in
' the shared Data field and call Send, which adds a line feed, address, length, wiring-mode digit
' and XOR checksum; many then call WaitForResponse. ReceiveData takes incoming bytes one at a
' time, splitting boot-message lines from reply frames and raising ResponseSaved when a reply
' reaches its stated length. WaitForResponse pumps window messages until a saved reply carries the
' expected command letter, and callers then cut fixed hex fields out of Response. Feature switches
' mostly learn or call reserved preset numbers, and ManualControl resends movement as a whole
' state frame.
#Region "Imports Statements"
Imports System.IO
#End Region

Module FV_MIC_500_Module

    ''' <summary>
    ''' Implementation of the Control interface for this MIC family. Its public methods either build
    ''' one payload and pass it to Send, or delegate to LearnPreset, GotoPreset or ManualControl.
    ''' State between calls lives in the private fields below. The exceptions are ManualControl and
    ''' SetCaptions, which read form controls directly at send time.
    ''' </summary>
    Public Class FV_MIC_500
        Implements Control

#Region "Variable Declarations"

        ''' <summary>
        ''' Payload of the command being built, without framing. Send takes it ByVal, so the framing
        ''' Send adds never reaches this field, and DownloadEEPROM and UploadEEPROM can resend the
        ''' same payload on a retry. Nested calls overwrite it: StartPresetTour's LearnPreset leaves
        ''' an "M" payload here before "T" replaces it.
        ''' </summary>
        Private Data As String
        Private HexSpeed As String
        ''' <summary>
        ''' Direction and on/off flags for pan, tilt, zoom and focus. They persist between calls and
        ''' are packed into the first byte of every ManualControl frame, so Up followed by Right
        ''' moves both axes until StopMic clears the on flags. A direction flag alone has no effect
        ''' while the matching on flag is False.
        ''' </summary>
        Private FocusFarBit As Boolean
        Private ZoomOn As Boolean
        Private ZoomOutBit As Boolean
        Private TiltOn As Boolean
        Private TiltDown As Boolean
        Private PanOn As Boolean
        Private PanRight As Boolean
        ''' <summary>
        ''' Iris direction. ManualControl reads it only while StopIris is False and the auto-iris
        ''' radio is not selected.
        ''' </summary>
        Private CloseIris As Boolean
        ''' <summary>
        ''' Starts True, so a fresh instance sends no manual iris bits until IrisOpen or IrisClose
        ''' clears it; StopMic sets it back.
        ''' </summary>
        Private StopIris As Boolean = True
        Private FocusOn As Boolean
        ''' <summary>
        ''' Reply text assembled by ReceiveData. For a reply frame it starts with the line feed, so
        ''' position 7 holds the command letter WaitForResponse matches, field data starts at
        ''' position 8, and the last character is the checksum. For a boot message it holds the
        ''' printable text of the current line. ReceiveData empties it at each line feed, not when a
        ''' command is sent.
        ''' </summary>
        Private Response As String
        ''' <summary>
        ''' Byte seen just before the current one. A byte that follows a line feed opens a new
        ''' message, and at the fifth reply byte this supplies the first of the two length digits.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Holds one of the MessageType constants: nothing, boot text (line feed then carriage
        ''' return) or reply frame (line feed then any other byte).
        ''' </summary>
        Private MessageType As Byte
        ''' <summary>
        ''' Bytes taken into the current message, counting the leading line feed, so a reply starts
        ''' at 2 once its second byte arrives.
        ''' </summary>
        Private ReceiveCount As Integer
        ''' <summary>
        ''' Total frame length parsed from reply characters 4-5; the reply is complete when
        ''' ReceiveCount reaches it.
        ''' </summary>
        Private ResponseLength As Integer
        ''' <summary>
        ''' Handshake flag. ReceiveData sets it when a reply is complete. WaitForResponse clears it
        ''' when it accepts that reply, and so does the next line feed.
        ''' </summary>
        Private ResponseSaved As Boolean
        ''' <summary>
        ''' Selects what the next PotTest call does: 0 polls the motor readings, and 1 to 9 perform
        ''' one action and then set it back to 0. It is written through SetPotTestControl.
        ''' </summary>
        Private PotTestControl As Integer
        Private CommsDirection As Byte
        Private StartCommsSelection As Integer
        ''' <summary>
        ''' Set by CancelCommsTest. The comms tests and DetectMics clear it when they start and
        ''' check it before each request, so the request already in progress still finishes.
        ''' </summary>
        Private TestCancelled As Boolean
        Private XPos As Integer

        ''' <summary>
        ''' Highest ordinary preset, reported by MaxPreset. Most preset constants below lie above it
        ''' and are sent through LearnPreset or GotoPreset to switch a feature. The exceptions are
        ''' 1, 50, 62 and 63, the targets of LearnHomePosition, LearnMultiAlarmPos, LearnWashPos and
        ''' LearnAlarmPos.
        ''' </summary>
        Const MaxPresetNo As Integer = 64
        Const MessageTypeNothing As Integer = 0
        Const MessageTypeBoot As Integer = 1
        Const MessageTypeReply As Integer = 2
        ''' <summary>
        ''' Upper clamp for ScaleSpeed, the largest value one speed byte can carry.
        ''' </summary>
        Const MaxSpeed As Integer = 255
        Const HOME_POSITION As Integer = 1
        Const WASHWIPE_PRESET As Integer = 62
        Const AUTO_ALARM_GOTO_PRESET As Integer = 63
        ''' <summary>
        ''' LearnMultiAlarmPos maps multi-alarm positions 1 to 8 onto presets 50 to 57.
        ''' </summary>
        Const MULTI_ALARM_PRESET As Integer = 50
        Const FIND_END_STOPS As Integer = 98
        Const SHOW_STARTUP_MESS As Integer = 99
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
        ''' <summary>
        ''' Preset tours 1 to 6 are selected by learning presets 211 to 216, in StartPresetTour and
        ''' ProgramPresetTour.
        ''' </summary>
        Const SET_TOUR1_PRESET As Integer = 211
        Const SET_TOUR6_PRESET As Integer = 216
        Const AUTOFLIP_ON_PRESET As Integer = 217
        Const AUTOFLIP_OFF_PRESET As Integer = 218
        Const WASHWIPE_ON_PRESET As Integer = 219
        Const WASHWIPE_OFF_PRESET As Integer = 220
        ''' <summary>
        ''' The privacy functions occupy presets 221 to 235, one number per operation from
        ''' PRIVACY_ERASE_ALL up to PRIVACY_SET_WHOLE.
        ''' </summary>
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
        Const PRIVACY_ERASE_ALL = 221
        Const AUTO_ALARM_ON_PRESET = 236
        Const AUTO_ALARM_OFF_PRESET = 237
        Const AUTO_LOWLIGHT_ON_PRESET = 238
        Const AUTO_LOWLIGHT_OFF_PRESET = 239
        ''' <summary>
        ''' Camera command presets start at 240. CallSonySetPreset adds the set number minus one, so
        ''' set 1 calls 240 and set 3 calls 242. CAMERA_COMMAND_PRESET10 is also passed to
        ''' GoToPosition, where it serves as a 250 ms wait.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 = 240
        Const CAMERA_COMMAND_PRESET10 = 250
        Const CAMERA_RECALIBRATE_PRESET = 251
        Const RESET_PRESETS_PRESET = 255

        ''' <summary>
        ''' Presets 85 to 96 are actions performed through GotoPreset rather than LearnPreset: menu,
        ''' self-test, and pattern play, stop and record.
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
        ''' Bit masks for the status bytes GetMicStatus reads. The first eight apply to reply
        ''' characters 8-9 and the next eight to characters 10-11, which is why the values repeat.
        ''' The rest apply to characters 12-13, where GET_MIC_SETTINGS_BITS masks the two-bit
        ''' auto-home target and 4 and 8 are separate flags.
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
        Const GET_MIC_SETTINGS_BITS As Integer = 3
        Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1
        Const GET_MIC_SETTINGS_HOME_TO_TOUR As Integer = 2
        Const GET_MIC_SETTINGS_HOME_TO_PATTERN As Integer = 3
        Const GET_MIC_SETTINGS_IR_ILLUMINATION As Integer = 4
        Const GET_MIC_SETTINGS_EFLIP As Integer = 8

        ''' <summary>
        ''' Last speeds, in percent, given to Left/Right and Up/Down. ManualControl scales and sends
        ''' them only while the matching axis is on.
        ''' </summary>
        Private PanSpeed As Integer
        Private TiltSpeed As Integer

#End Region

        Public Sub New()
            CommsDirection = 2
        End Sub

        ''' <summary>
        ''' Makes two queries. The "O" reply holds three-hex-digit tilt, pan and zoom fields at
        ''' characters 11, 14 and 17. The "t" reply, the same one PotTest polls, supplies a
        ''' four-digit position at 36-39 used for TiltOffset. A query that times out leaves its
        ''' fields unassigned.
        ''' </summary>
        Public Function GetPosition() As MICPosition Implements Control.GetPosition
            Data = "O"
            Send(Data)
            If WaitForResponse(500, "O") Then
                ' Val with an "&H" prefix parses each slice as hexadecimal, so "1F4" becomes 500.
                GetPosition.PanPos = Val("&H" & Mid$(Response, 14, 3))
                GetPosition.TiltPos = Val("&H" & Mid$(Response, 11, 3))
                GetPosition.ZoomPos = Val("&H" & Mid$(Response, 17, 3))
            End If
            Data = "t"
            Send(Data)
            If WaitForResponse(500, "t") Then
                ' TiltOffset is the "O" tilt minus the "t" position. Tilt 0x200 (512) and a "t"
                ' value of 0x01F8 (504) give an offset of 8.
                GetPosition.TiltOffset = GetPosition.TiltPos - Val("&H" & Mid$(Response, 36, 4))
            End If
        End Function

        ''' <summary>
        ''' Sends positions in the same three-digit form GetPosition reads, in pan, tilt, zoom
        ''' order, followed by "000". IntToHex gives four characters here, the width the EEPROM file
        ''' lines rely on. Mid(...,2,3) keeps the last three of them, so a value above 0xFFF loses
        ''' its top digit.
        ''' </summary>
        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
            Data = "N" & Mid$(IntToHex(NewPosition.PanPos), 2, 3)
            Data = Data & Mid$(IntToHex(NewPosition.TiltPos), 2, 3)
            Data = Data & Mid$(IntToHex(NewPosition.ZoomPos), 2, 3) & "000"
            Send(Data)
            ' The constant is used only for its value, a 250 ms wait, and the result is not
            ' checked.
            WaitForResponse(CAMERA_COMMAND_PRESET10, "N")
        End Sub

        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub

        ''' <summary>
        ''' Each call performs one step, chosen by PotTestControl. In state 0 it polls the "t" reply
        ''' and updates several targets: the live labels, the running min, max and average PWM kept
        ''' on Camset, the XML log and the graph. States 1 to 9 send one movement, stop, learn or
        ''' goto command and then return to polling on the next call.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest
            ' These locals hide the PanSpeed and TiltSpeed fields, so the speeds read here are
            ' only displayed and never reach ManualControl.
            Dim TiltSpeed, PanSpeed, PSUValue, TiltPos, TiltPWM, PanPos, PanPWM As Integer
            Dim PSULevel As Single
            Select Case PotTestControl
                Case 0
                    Data = "t"
                    Send(Data)
                    If WaitForResponse(250, "t") Then
                        ' Layout of the "t" reply, four hex digits per field: pan speed at 12, pan
                        ' PWM at 16, pan position at 20, tilt speed at 28, tilt PWM at 32, tilt
                        ' position at 36 and supply reading at 40.
                        PanPos = Val("&H" & Mid$(Response, 20, 4))
                        TiltPos = Val("&H" & Mid$(Response, 36, 4))
                        PanPWM = Val("&H" & Mid$(Response, 16, 4))
                        TiltPWM = Val("&H" & Mid$(Response, 32, 4))
                        PanSpeed = Val("&H" & Mid$(Response, 12, 4))
                        TiltSpeed = Val("&H" & Mid$(Response, 28, 4))
                        PSUValue = Val("&H" & Mid$(Response, 40, 4))
                        ' The raw supply reading is scaled two ways. With the 6E card radio
                        ' checked, a reading of 600 shows 12.00 V. Otherwise a reading of 241
                        ' times 0.04981 shows 12.00 V.
                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked Then
                            PSULevel = (PSUValue * 2) / 100
                        Else
                            PSULevel = PSUValue * 0.04981
                        End If
                        ' Min and max only widen here, so they depend on starting values Camset
                        ' sets elsewhere. The average divides by PWMCount after it is incremented,
                        ' so it never divides by zero. PWM readings of 100 then 140 give a total
                        ' of 240 over 2, an average of 120.
                        If PanPWM < Camset.MinPanPWM Then Camset.MinPanPWM = PanPWM
                        If PanPWM > Camset.MaxPanPWM Then Camset.MaxPanPWM = PanPWM
                        If TiltPWM < Camset.MinTiltPWM Then Camset.MinTiltPWM = TiltPWM
                        If TiltPWM > Camset.MaxTiltPWM Then Camset.MaxTiltPWM = TiltPWM
                        ' PotTestReading is the x value passed to PlotGraph, and PWMCount the
                        ' sample number passed to WritePotTestToXML; both advance once per
                        ' successful poll.
                        Camset.PotTestReading += 1
                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += PanPWM
                        Camset.TiltPWMTotal += TiltPWM
                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount
                        MotorTestMain.PanPosLabel.Text = (Format(PanPos, ""))
                        MotorTestMain.PanPWMLabel.Text = (Format(PanPWM, ""))
                        MotorTestMain.PanSpeedLabel.Text = (Format(PanSpeed, ""))
                        MotorTestMain.TiltPosLabel.Text = (Format(TiltPos, ""))
                        MotorTestMain.TiltPWMLabel.Text = (Format(TiltPWM, ""))
                        MotorTestMain.TiltSpeedLabel.Text = (Format(TiltSpeed, ""))
                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")
                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")
                        MotorTestMain.PSULevelLabel.Text = (Format(PSULevel, "0.00") & " V")
                        MotorTestMain.WritePotTestToXML(CInt(Camset.PWMCount), PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, _
                        TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                        MotorTestMain.PlotGraph(Camset.PotTestReading, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, _
                        TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                    Else
                        ' With no reply, it pauses one second before the next poll and drops any
                        ' partial reply text.
                        Camset.Delay(1000)
                        Response = ""
                    End If
                Case 1
                    ' Up, Down, Left and Right set persistent flags, so after case 1 and then case
                    ' 3 both axes run until case 5 stops them.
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
        ''' Byte-at-a-time framer; every byte is first echoed as hex to Communications.Receive. A
        ''' line feed ends the current message, and the byte after it decides the next one. A
        ''' carriage return starts boot text; any other byte starts a reply frame whose length comes
        ''' from characters 4-5.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Communications.Receive(CharToHex(Receive))
            ' End of message: a finished boot line is copied to the boot-message box, then the
            ' buffer is cleared. A completed reply also loses its ResponseSaved flag here, so
            ' WaitForResponse has to accept it before the next frame's line feed arrives.
            If Receive = 10 Then
                If MessageType = 1 Then
                    ' A boot line containing "ID is:" supplies the unit's address. The three
                    ' characters right after the colon are scanned and only digits are kept, so
                    ' "ID is: 12" reads " 12" and yields "12". The boot box is emptied first, so
                    ' it then starts with this line.
                    Dim FoundPos As Integer = InStr(Response, "ID is:")
                    If FoundPos > 0 Then
                        Dim AddressString As String = ""
                        For I As Integer = 1 To 3
                            If Mid(Response, FoundPos + 5 + I, 1) Like "[0-9]" Then
                                AddressString = AddressString & Mid(Response, FoundPos + 5 + I, 1)
                            End If
                        Next
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = AddressString
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbNewLine
                End If
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' The byte after a line feed opens a message. For a reply, the buffer is seeded with
            ' the line feed and this byte, so positions in Response match the frame layout Send
            ' produces. Position 1 is the line feed, 2-3 the address, 4-5 the length, 6 the
            ' direction and 7 the command letter.
            If (MessageType = MessageTypeNothing And PreviousByte = 10) Then
                If Receive = 13 Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                Else
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) & Chr(Receive)
                    ReceiveCount = 2
                End If
            Else
                If MessageType = MessageTypeBoot Then
                    ' Boot text keeps only printable characters, which drops the carriage return
                    ' and any other control bytes.
                    If Receive >= 32 And Receive <= 127 Then
                        Response = Response & Chr(Receive)
                    End If
                    ReceiveCount += 1
                End If
                If MessageType = MessageTypeReply Then
                    Response = Response & Chr(Receive)
                    ReceiveCount += 1
                    ' At the fifth byte both length digits have arrived. "0B" gives an
                    ' 11-character frame, complete when the checksum arrives as the 11th byte.
                    If ReceiveCount = 5 Then ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                    ' On completion the whole frame is shown as hex in the status label and
                    ' ResponseSaved is raised. Bytes that arrive before the next line feed are
                    ' still appended, but they cannot raise it again, because ReceiveCount only
                    ' grows past ResponseLength.
                    If ReceiveCount = ResponseLength Then
                        Camset.ReceiveStatusLabel.Text = "Receive :: "
                        For I As Integer = 1 To Len(Response)
                            Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, I, 1))) & ","
                        Next
                        ResponseSaved = True
                    End If
                End If
            End If
            PreviousByte = Receive
        End Sub

        ''' <summary>
        ''' Recomputes the checksum the way Send builds it. All characters except the last are
        ''' XORed, starting from the leading line feed; 128 is added and the result compared with
        ''' the last character. Characters of 128 or more are left out of the XOR. For a body of
        ''' line feed, "0" and "1" the XOR is 0x0B, so the last character must be 0x8B.
        ''' </summary>
        Public Function CheckCS(ByVal Command As String) As Boolean
            Dim Cs As Byte
            For I As Byte = 1 To Len(Command) - 1
                If Asc(Mid(Command, I, 1)) < 128 Then
                    Cs = Cs Xor Asc(Mid(Command, I, 1))
                End If
            Next
            Cs = Cs + 128
            If Cs = Asc(Mid(Command, Len(Command), 1)) Then
                CheckCS = True
            Else
                CheckCS = False
            End If
        End Function

        ''' <summary>
        ''' Waits on DateAndTime.Timer, which counts seconds since midnight. Adding 86400 and taking
        ''' Mod 86400 keeps the elapsed time right across midnight: a start of 86399.9 and a current
        ''' value of 0.2 give 0.3 s. Application.DoEvents in the loops processes pending window
        ''' messages, so the forms keep responding while it waits.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal Command As String) As Boolean
            Dim StartTime As Double = DateAndTime.Timer
            ' Two-wire mode expects no reply: it waits 50 ms whatever WaitmS says and returns
            ' False. Callers that test the result, such as GetPosition and the comms tests,
            ' therefore take their no-reply branch in that mode.
            If CamsetSettings.TwoWire.Checked Then
                While ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < 0.05
                    Application.DoEvents()
                End While
            Else
                While ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < (WaitmS / 1000)
                    Application.DoEvents()
                    ' Accepts only a completed reply whose letter at position 7 matches the first
                    ' character of Command. A reply to another command keeps the loop running
                    ' until the time runs out. Clearing ResponseSaved consumes the reply, while
                    ' Response keeps its text for the caller to parse.
                    If ResponseSaved = True And Mid(Command, 1, 1) = Mid(Response, 7, 1) Then
                        ResponseSaved = False
                        Return True
                    End If
                End While
                Return False
            End If
        End Function

        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub

        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            Return MaxPresetNo
        End Function

        ''' <summary>
        ''' The payload is "L" plus the preset number as two hex digits, so 85 gives "L55". Besides
        ''' stored positions, this calls the 85-96 action presets. In two-wire mode it returns
        ''' without waiting.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = "L" & CharToHex(Preset)
            Send(Data)
            If Not CamsetSettings.TwoWire.Checked Then WaitForResponse(Camset.DefaultWait, "L")
        End Sub

        ''' <summary>
        ''' The payload is "M" plus two hex digits, so 50 gives "M32". Most feature switches in this
        ''' class come through here with a reserved number and wait for an "M" reply, except in
        ''' two-wire mode.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            Data = "M" & CharToHex(Preset)
            Send(Data)
            If Not CamsetSettings.TwoWire.Checked Then WaitForResponse(Camset.DefaultWait, "M")
        End Sub

        ''' <summary>
        ''' Builds the complete "G" state frame on every call, so callers only change a flag or a
        ''' form control and then call it. AutoIris, Wiper, DigitalZoom and the other parameterless
        ''' toggles do nothing else, because the new state is read from AuxQuickStart here. The
        ''' payload is "G" plus five hex bytes: motion, pan/zoom/iris mode, lens and auxiliary, pan
        ''' speed and tilt speed.
        ''' </summary>
        Public Sub ManualControl()
            Dim ByteValue As Integer
            ByteValue = 0
            Data = "G"
            ' Motion byte: 1 pan right, 2 pan on, 4 tilt down, 8 tilt on, 16 zoom out, 32 zoom on,
            ' 64 focus far, 128 focus on. Panning right while zooming in gives 1+2+32 = 35, sent
            ' as "23".
            If PanRight = True Then ByteValue = ByteValue + 1
            If PanOn = True Then ByteValue = ByteValue + 2
            If TiltDown = True Then ByteValue = ByteValue + 4
            If TiltOn = True Then ByteValue = ByteValue + 8
            If ZoomOutBit = True Then ByteValue = ByteValue + 16
            If ZoomOn = True Then ByteValue = ByteValue + 32
            If FocusFarBit = True Then ByteValue = ByteValue + 64
            If FocusOn = True Then ByteValue = ByteValue + 128
            Data = Data & CharToHex(ByteValue)
            ByteValue = 0
            ' Second byte: 1 for auto pan and 2 when slow zoom is not ticked. Auto iris adds 48;
            ' otherwise 16 closes or 32 opens, only while an iris move is active. Auto iris with
            ' slow zoom unticked gives 2+48 = 50, "32".
            If AuxQuickStart.AutoPanCheck.Checked Then ByteValue = ByteValue + 1
            If Not AuxQuickStart.SlowZoomCheck.Checked Then ByteValue = ByteValue + 2
            If AuxQuickStart.AutoIrisRadio.Checked Then
                ByteValue = ByteValue + 48
            Else
                If Not StopIris Then
                    If CloseIris Then
                        ByteValue = ByteValue + 16
                    Else
                        ByteValue = ByteValue + 32
                    End If
                End If
            End If
            Data = Data & CharToHex(ByteValue)
            ByteValue = 0
            ' Third byte: 1 manual focus, 2 digital zoom, 4 manual iris, 24 IR, 32 washer, 64
            ' wiper, 128 PTZ scale. SetupForm disables the PTZ scale box, but its Checked state,
            ' which GetMicStatus sets, is still sent.
            If AuxQuickStart.ManualFocusRadio.Checked Then ByteValue = ByteValue + 1
            If AuxQuickStart.DZCheck.Checked Then ByteValue = ByteValue + 2
            If AuxQuickStart.ManualIrisRadio.Checked Then ByteValue = ByteValue + 4
            If AuxQuickStart.IRCheck.Checked Then ByteValue = ByteValue + 24
            If AuxQuickStart.WasherCheck.Checked Then ByteValue = ByteValue + 32
            If AuxQuickStart.WiperCheck.Checked Then ByteValue = ByteValue + 64
            If AuxQuickStart.PTZScaleCheck.Checked Then ByteValue = ByteValue + 128
            Data = Data & CharToHex(ByteValue)

            ' An axis that is off goes out as speed 00, so a stored speed has no effect until
            ' Left/Right or Up/Down turns the axis on. Right at 20% sends ScaleSpeed(20) = 51,
            ' "33".
            If PanOn Then
                Data = Data & CharToHex(ScaleSpeed(PanSpeed))
            Else
                Data = Data & "00"
            End If
            If TiltOn Then
                Data = Data & CharToHex(ScaleSpeed(TiltSpeed))
            Else
                Data = Data & "00"
            End If

            Send(Data)
            If Not CamsetSettings.TwoWire.Checked Then WaitForResponse(Camset.DefaultWait, "G")

        End Sub

        ''' <summary>
        ''' Maps a 0-100 percentage to 1-255. The Double product is rounded when assigned to the
        ''' Integer result. Values below 1 are raised to 1, so a selected axis still moves, and
        ''' anything past 255 is capped. An input of 20 gives 51, 100 gives 255 and 0 gives 1.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            ScaleSpeed = 2.55 * SpeedPercent
            If ScaleSpeed < 1 Then ScaleSpeed = 1
            If ScaleSpeed > MaxSpeed Then ScaleSpeed = MaxSpeed
        End Function

        ''' <summary>
        ''' Frames a payload in this order: line feed, destination address from
        ''' Camset.CurrentAddress as two hex digits, total frame length as two hex digits, one
        ''' wiring-mode digit, the payload, then one checksum character. The length adds 7 for the
        ''' framing characters, so the one-character "Y" query goes out with length "08". The
        ''' checksum XORs every preceding character, including the line feed, and adds 128, the form
        ''' CheckCS verifies.
        ''' </summary>
        Public Sub Send(ByVal Data As String)
            Dim DestByte, LengthByte As String
            Dim CS, CommsDirection, I As Integer
            ' Val reads the leading number in the address box and gives 0 when the text does not
            ' start with one. DetectMics changes the destination by rewriting this box.
            DestByte = CharToHex(Val(Camset.CurrentAddress.Text))
            LengthByte = CharToHex(Len(Data) + 7)
            ' The wiring digit is 6 for four-wire, 4 for half-duplex and 2 for two-wire. The
            ' options are checked in that order, so the last checked one wins, and with none
            ' checked the local stays 0.
            If CamsetSettings.FourWire.Checked = True Then CommsDirection = 6
            If CamsetSettings.HalfDuplex.Checked = True Then CommsDirection = 4
            If CamsetSettings.TwoWire.Checked = True Then CommsDirection = 2
            Data = vbLf & DestByte & LengthByte & Format(CommsDirection, "") & Data
            CS = 0
            For I = 1 To Len(Data)
                CS = CS Xor Asc(Mid$(Data, I, 1))
            Next I
            ' With payload characters below 128 the XOR stays below 128, and adding 128 puts the
            ' checksum in 128-255. That is why CheckCS leaves characters of 128 or more out of its
            ' XOR.
            Data = Data & Chr(CS + 128)
            Communications.Transmit(Data)
        End Sub

        ''' <summary>
        ''' Turns tilt on upward without touching the pan flags, so a pan started earlier keeps
        ''' running in the same frame.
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
        ''' The speed is kept in PanSpeed and resent by every later ManualControl frame while pan
        ''' stays on.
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
        ''' Clears all four on flags and stops manual iris moves. Direction flags and stored speeds
        ''' stay as they were, and the next movement call sets them again. The AuxQuickStart
        ''' settings are resent unchanged in the same frame.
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
        ''' Has a visible effect only with the manual iris radio selected. With auto iris,
        ''' ManualControl sends 48 whatever these flags hold.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            StopIris = False
            CloseIris = False
            ManualControl()
        End Sub

        Public Sub IrisClose() Implements Control.IrisClose
            StopIris = False
            CloseIris = True
            ManualControl()
        End Sub

        ''' <summary>
        ''' The iris mode comes from AuxQuickStart's radios, which ManualControl reads. This and the
        ''' other parameterless settings down to AutoPan must be called after the form control has
        ''' changed.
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

        Public Sub Wiper() Implements Control.Wiper
            ManualControl()
        End Sub

        Public Sub PTZScale() Implements Control.PTZScale
            ManualControl()
        End Sub

        Public Sub Washer() Implements Control.Washer
            ManualControl()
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

        ''' <summary>
        ''' This and the similar on/off pairs below each learn one reserved preset. The MIC
        ''' acknowledges with an "M" reply, which LearnPreset awaits except in two-wire mode.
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
        ''' Sends a fixed "r"-prefixed string as the payload and does not wait for a reply.
        ''' OnScreenDataOn and OnScreenDataOff send strings of the same kind, while RecalibrateNow
        ''' waits for an "r" reply.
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
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub

        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Queries six readings with "~00" to "~05"; Hex gives one digit below 16, so the "~0"
        ''' prefix makes a two-digit index. Each reply value is four hex digits at characters 8-11.
        ''' Temperatures are tenths offset by 40, so 0x0258 = 600 reads 20; humidity is tenths, so
        ''' 0x01F4 = 500 reads 50. A reading that times out leaves its label unchanged.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            For I As Byte = 0 To 5
                Data = "~0" & Hex(I)
                Send(Data)
                If WaitForResponse(Camset.DefaultWait, "~") Then
                    Select Case I
                        Case 0 : TemperatureTimers.CurrentTempLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10 - 40
                        Case 1 : TemperatureTimers.MaxTempLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10 - 40
                        Case 2 : TemperatureTimers.MinTempLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10 - 40
                        Case 3 : TemperatureTimers.CurrentHumidityLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10
                        Case 4 : TemperatureTimers.MaxHumidityLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10
                        Case 5 : TemperatureTimers.MinHumidityLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10
                    End Select
                End If
            Next I
        End Sub

        ''' <summary>
        ''' Indices 7 to 13 become "~07" to "~0D". Index 6 is the clear command ClearStatistics
        ''' sends, so neither reader uses it. Each reply holds a day count at 8-11, then hours,
        ''' minutes and seconds at 12-13, 14-15 and 16-17. Days are split into weeks and remaining
        ''' days, so 16 days shows weeks 02 and days 02.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            For I As Byte = 7 To 13
                Data = "~0" & Hex(I)
                Send(Data)
                If WaitForResponse(Camset.DefaultWait, "~") Then
                    Select Case I
                        Case 7 'Since Built
                            TemperatureTimers.SinceBuiltW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 8 'On Tour
                            TemperatureTimers.OnTourW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.OnTourD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 9 ' Panning
                            TemperatureTimers.PanningW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.PanningD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 10 ' Tilting
                            TemperatureTimers.TiltingW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.TiltingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 11 ' Stationary
                            TemperatureTimers.StationaryW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.StationaryD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 12 ' Wiping
                            TemperatureTimers.WipingW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.WipingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 13 ' IR
                            TemperatureTimers.IRW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    End Select
                End If
            Next I
        End Sub

        ''' <summary>
        ''' Index 6 of the "~" statistics group, sent without waiting for a reply.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = "~06"
            Send(Data)
        End Sub

        ''' <summary>
        ''' Accepts only digits, each sent as the two hex digits of its character code, so "42"
        ''' becomes "[003432". Any other character shows a message and nothing is sent. An empty
        ''' serial sends "[00" alone.
        ''' </summary>
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
            Data = "[00"
            For I As Byte = 1 To Len(Serial)
                If Mid$(Serial, I, 1) Like "[0-9]" Then
                    Data = Data & Hex(Asc(Mid$(Serial, I, 1)))
                Else
                    MsgBox("Invalid Serial Number", , "Error")
                    Exit Sub
                End If
            Next
            Send(Data)
        End Sub

        ''' <summary>
        ''' The box is cleared before the request, so a timed-out read leaves it empty. Otherwise 19
        ''' characters are rebuilt from hex pairs starting at reply position 8.
        ''' </summary>
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
            SettingsSerialNumber.SerialNoText.Text = Nothing
            Data = "[01"
            Send(Data)
            If WaitForResponse(Camset.DefaultWait, "[") Then
                For I As Byte = 0 To 18
                    SettingsSerialNumber.SerialNoText.AppendText(Chr(Val("&H" & Mid(Response, 8 + I * 2, 2))))
                Next
            End If
        End Sub

        ''' <summary>
        ''' Alarm 1 learns preset 50 and alarm 8 learns preset 57; SetupForm enables only positions
        ''' 1 to 8.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub

        ''' <summary>
        ''' The payload is "-01" plus the shutter value in two hex digits, and SetupIntGain uses
        ''' "-02" the same way. Both wait for a "-" reply even in two-wire mode, unlike GotoPreset
        ''' and LearnPreset, which skip the wait there.
        ''' </summary>
        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            Data = "-01" & CharToHex(ShutterSpeed)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "-")
        End Sub

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
            Data = "-02" & CharToHex(Gain)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "-")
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
        ''' The relay byte goes out as two hex digits and is acknowledged with a "u" reply.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            Data = "u" & CharToHex(RelayData)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "u")
        End Sub

        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
            Data = "r8101041901FF"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "r")
        End Sub

        ''' <summary>
        ''' Inactivity is sent first, then period, one hex byte each; GetMicStatus reads them back
        ''' from characters 22-23 and 24-25.
        ''' </summary>
        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            Data = "!" & CharToHex(Inactivity) & CharToHex(Period)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "!")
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
        ''' The privacy operations from here to PrivacyLoadfactoryDefaults are single reserved
        ''' presets in the 221-235 block.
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
            LearnPreset(PRIVACY_PRESET_START)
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
        ''' The payload is "A" plus two raw bytes as hex, acknowledged with an "A" reply; this is
        ''' the free-form alternative to the privacy presets.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            Data = "A" & CharToHex(Byte1) & CharToHex(Byte2)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "A")
        End Sub

        ''' <summary>
        ''' The payload is "y", then the caption type (held in LenHex), a row-and-column location, a
        ''' colour code and one two-digit code per character. Within each group of radios the last
        ''' checked one wins. With none checked, the defaults are top-left "0000" and colour "00".
        ''' No reply is awaited.
        ''' </summary>
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
            Dim LenHex, LocationHex, ColourHex As String
            Dim CharCode, MiddleColumn, RightColumn As String
            LocationHex = "0000"
            ColourHex = "00"
            CharCode = "00"
            LenHex = CharToHex(CaptionType)
            ' Location
            MiddleColumn = CharToHex(12 - Len(Caption) / 2)
            ' MiddleColumn, set just above, is 12 minus half the caption length, and RightColumn is
            ' 24 minus the length. A six-character caption starts at column 9 in
            ' the middle and 18 on the right. Rows are 00, 05 and 0A for top, centre and bottom.
            RightColumn = CharToHex(24 - Len(Caption))
            If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Then LocationHex = "0000"
            If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Then LocationHex = "00" & MiddleColumn
            If SettingsCaptions.CaptionLocationTopRightRadio.Checked Then LocationHex = "00" & RightColumn
            If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Then LocationHex = "0500"
            If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Then LocationHex = "05" & MiddleColumn
            If SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then LocationHex = "05" & RightColumn
            If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then LocationHex = "0A00"
            If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then LocationHex = "0A" & MiddleColumn
            If SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then LocationHex = "0A" & RightColumn
            ' Colours
            If SettingsCaptions.CaptionColourWhiteRadio.Checked Then ColourHex = "00"
            If SettingsCaptions.CaptionColourYellowRadio.Checked Then ColourHex = "01"
            If SettingsCaptions.CaptionColourPurpleRadio.Checked Then ColourHex = "02"
            If SettingsCaptions.CaptionColourRedRadio.Checked Then ColourHex = "03"
            If SettingsCaptions.CaptionColourCyanRadio.Checked Then ColourHex = "04"
            If SettingsCaptions.CaptionColourGreenRadio.Checked Then ColourHex = "05"
            If SettingsCaptions.CaptionColourBlueRadio.Checked Then ColourHex = "06"
            ' Text
            Dim CaptionCodes As String = Nothing
            ' Character codes: A-Z give 0-25, 1-9 give 30-38 (character code minus 19), and 0
            ' gives 27 hex. The listed punctuation has fixed codes, and anything else becomes 1B,
            ' the space code. "B5 0" encodes as 01 22 1B 27.
            For I As Byte = 1 To Len(Caption)
                If Mid$(Caption, I, 1) Like "[A-Z]" Then
                    CharCode = CharToHex(Asc(Mid$(Caption, I, 1)) - 65)
                ElseIf Mid$(Caption, I, 1) Like "[1-9]" Then
                    CharCode = CharToHex(Asc(Mid$(Caption, I, 1)) - 19)
                Else
                    Select Case Mid(Caption, I, 1)
                        Case "0" : CharCode = "27"
                        Case " " : CharCode = "1B"
                        Case "-" : CharCode = "4F"
                        Case "/" : CharCode = "4E"
                        Case "." : CharCode = "4C"
                        Case "," : CharCode = "4D"
                        Case ":" : CharCode = "4A"
                        Case "'" : CharCode = "4B"
                        Case "?" : CharCode = "1C"
                        Case "!" : CharCode = "1D"
                        Case "&" : CharCode = "1A"
                        Case Else : CharCode = "1B"
                    End Select
                End If
                CaptionCodes = CaptionCodes & CharCode
            Next I
            ' Fill with spaces to end
            For I As Byte = Len(CaptionCodes) \ 2 To 20
                CaptionCodes = CaptionCodes & "1B"
            Next
            Data = "y" & LenHex & LocationHex & ColourHex & CaptionCodes
            Send(Data)
        End Sub

        ''' <summary>
        ''' A fixed "q" payload with no reply awaited; ToggleCaptionMode differs only in the value
        ''' byte.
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
        ''' Sector number, start and end are sent as one hex byte each, with no reply awaited.
        ''' </summary>
        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
            Data = "B" & CharToHex(SectorNo)
            Data = Data & CharToHex(SectorStart)
            Data = Data & CharToHex(SectorEnd)
            Send(Data)
        End Sub

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            Data = "r8101041502FF"
            Send(Data)
        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            Data = "r8101041503FF"
            Send(Data)
        End Sub

        ''' <summary>
        ''' Unlike the feature switches, the menu and self-diagnosis presets are called with
        ''' GotoPreset.
        ''' </summary>
        Public Sub DisplayMenu() Implements Control.DisplayMenu
            GotoPreset(MENU_ON_PRESET)
        End Sub

        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            GotoPreset(START_UP_TEST_PRESET)
        End Sub

        ''' <summary>
        ''' Sends the "Y" query Reps times and sorts each outcome. A matched reply with a good
        ''' checksum passes, and a matched reply with a bad one fails. With no matched reply, the
        ''' test fails if Response holds any text and counts as a time-out otherwise. Reps of 0 or
        ''' less runs nothing.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim ErrorCount, TestNo, GoodCount, TimeOutCount As Integer
            TimeOutCount = 0
            GoodCount = 0
            TestCancelled = False
            For TestNo = 1 To Reps
                If Not TestCancelled Then
                    Data = "Y"
                    Send(Data)
                    If WaitForResponse(Camset.DefaultWait, "Y") Then
                        If CheckCS(Response) Then
                            GoodCount += 1
                        Else
                            ErrorCount += 1
                        End If
                    Else
                        If Len(Response) <> 0 Then
                            ErrorCount += 1
                        Else
                            TimeOutCount += 1
                        End If
                    End If
                    ' The summary box is rewritten, not appended, after every test, so it shows
                    ' the running totals.
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(TestNo, "") & vbNewLine
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(GoodCount, "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(ErrorCount, "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOutCount, ""))
                End If
            Next
        End Sub

        ''' <summary>
        ''' The same loop as TestMicComms, using a fixed "G" frame. Read through ManualControl's
        ''' layout, it sets the zoom-on and zoom-out bits and the auto-iris value, with both speeds
        ''' zero. A valid reply whose character 8 is "H" is counted as a time-out rather than a
        ''' pass.
        ''' </summary>
        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
            Dim ErrorCount, TestNo, GoodCount, TimeOutCount As Integer
            TimeOutCount = 0
            GoodCount = 0
            TestCancelled = False
            For TestNo = 1 To Reps
                If Not TestCancelled Then
                    Data = "G3030000000"
                    Send(Data)
                    If WaitForResponse(Camset.DefaultWait, "G") Then
                        If CheckCS(Response) Then
                            If Mid$(Response, 8, 1) = "H" Then
                                TimeOutCount += 1
                            Else
                                GoodCount += 1
                            End If
                        Else
                            ErrorCount += 1
                        End If
                    Else
                        If Len(Response) <> 0 Then
                            ErrorCount += 1
                        Else
                            TimeOutCount += 1
                        End If
                    End If
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(TestNo, "") & vbNewLine
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(GoodCount, "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(ErrorCount, "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOutCount, ""))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Uses the "H" query with a one-second wait. On a good reply, the byte at characters 18-19
        ''' is listed bit by bit, bit 0 as alarm 1, so 0x05 shows alarms 1 and 3 On and the rest
        ''' Off. The second results box is rewritten on each good reply.
        ''' </summary>
        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
            Dim ErrorCount, TestNo, GoodCount, TimeOutCount As Integer
            Dim I, AlarmData As Byte
            TimeOutCount = 0
            GoodCount = 0
            TestCancelled = False
            For TestNo = 1 To Reps
                If Not TestCancelled Then
                    Data = "H"
                    Send(Data)
                    If WaitForResponse(1000, "H") Then
                        If CheckCS(Response) Then
                            GoodCount += 1
                            AlarmData = Val("&H" & Mid$(Response, 18, 2))
                            CommsTesting.CommsTestResults2Text.Text = Nothing
                            For I = 0 To 7
                                If ((2 ^ I) And AlarmData) = 0 Then
                                    CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(I + 1, "") & " : " & "Off" & vbNewLine)
                                Else
                                    CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(I + 1, "") & " : " & "On" & vbNewLine)
                                End If
                            Next
                        Else
                            ErrorCount += 1
                        End If
                    Else
                        If Len(Response) <> 0 Then
                            ErrorCount += 1
                        Else
                            TimeOutCount += 1
                        End If
                    End If
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(TestNo, "") & vbNewLine
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(GoodCount, "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(ErrorCount, "") & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOutCount, ""))
                End If
            Next
        End Sub

        ''' <summary>
        ''' Only the flag is set. A running test or scan reads it before its next request, so the
        ''' request in progress finishes first.
        ''' </summary>
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest
            TestCancelled = True
        End Sub

        ''' <summary>
        ''' Scans addresses 1 to 254 by writing each into Camset.CurrentAddress before the "Y"
        ''' query, since Send takes the destination from that box. Responders are listed with the 10
        ''' characters from reply position 8, the same field DownloadEEPROM saves as its first line.
        ''' The box is left at the last address tried, and a scan with no replies takes 254 times
        ''' DefaultWait.
        ''' </summary>
        Public Sub DetectMics() Implements Control.DetectMics
            TestCancelled = False
            For I As Integer = 1 To 254
                If Not TestCancelled Then
                    Data = "Y"
                    Camset.CurrentAddress.Text = Format(I, "")
                    Send(Data)
                    If WaitForResponse(Camset.DefaultWait, "Y") Then
                        CommsTesting.CommsTestResults2Text.AppendText("Addr " & Format(I, "") & " :: " & Mid(Response, 8, 10) & vbNewLine)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' The matrix commands share the letter "l": "01" with an alarm byte then "0000", the fixed
        ''' "l01000000", or "020000" with a channel byte. None of the three waits for a reply.
        ''' </summary>
        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
            Data = "l01" & CharToHex(Alarm) & "0000"
            Send(Data)
        End Sub

        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
            Data = "l01000000"
            Send(Data)
        End Sub

        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
            Data = "l020000" & CharToHex(Channel)
            Send(Data)
        End Sub

        ''' <summary>
        ''' Selects the tour by learning preset 211 + TourNumber - 1, so tour 1 is 211 and tour 6 is
        ''' 216, then sends "T". The learn waits for its reply before "T" goes out, except in
        ''' two-wire mode.
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
            Data = "T"
            Send(Data)
        End Sub

        ''' <summary>
        ''' Only patterns 1 and 2 are handled, and any other number sends nothing;
        ''' StartRecordPattern and StopRecordPattern follow the same rule.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_PLAY_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_PLAY_PRESET)
            End If
        End Sub

        ''' <summary>
        ''' Selects the tour as StartPresetTour does, then sends the list in blocks of eight. Each
        ''' block is "R00", the dwell, the block index and eight preset numbers, all two hex digits.
        ''' Numbers above the MaxPresetNo argument, which hides the class constant, go out as 0.
        ''' With 12, blocks 0 and 1 carry 1-8 and then 9-12 plus four zeros. With 16, 16 \ 8 = 2
        ''' adds a third block of zeros. No block waits for a reply.
        ''' </summary>
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
            For I As Byte = 0 To MaxPresetNo \ 8
                Data = "R00" & CharToHex(Dwell) & CharToHex(I)
                For J As Byte = 1 To 8
                    Dim TempData As Byte = J + I * 8
                    If TempData > MaxPresetNo Then TempData = 0
                    Data = Data + CharToHex(TempData)
                Next
                Send(Data)
            Next
        End Sub

        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_RECORD_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_RECORD_PRESET)
            End If
        End Sub

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_STOP_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_STOP_PRESET)
            End If
        End Sub

        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
        End Sub

        ''' <summary>
        ''' An address of zero needs the user's OK; Cancel returns False with nothing sent. An
        ''' address above 254 becomes 1 and the settings box is updated. The frame goes to the
        ''' address in Camset.CurrentAddress, which this method leaves unchanged. It is sent once
        ''' with a wait, then again without waiting, and True is returned whatever the reply.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Response As MsgBoxResult
            ChangeAddress = False
            If NewAddress = 0 Then
                Response = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Response = MsgBoxResult.Cancel Then Exit Function
            End If
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", , "Info")
            End If
            Data = "s" & CharToHex(NewAddress)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "s")
            Send(Data)
            ChangeAddress = True
        End Function


        ''' <summary>
        ''' A fixed "W" payload with no reply awaited; LoadFactoryDefaults differs only in the value
        ''' byte.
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
        ''' Packs protocol and baud into one byte. The protocol number 1-10 fills the low bits, and
        ''' a baud code times 32 sits above it; unknown names add 0. Protocol 3 at 9600 gives 3 +
        ''' 128 = 131, sent as "#83". After the wait, whatever its result, Camset's baud and
        ''' protocol lists are set to the requested values.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            Dim ProtocolByte As Byte = 0
            Data = "#"
            Select Case Protocol
                Case "FV" : ProtocolByte = 1
                Case "Bosch" : ProtocolByte = 2
                Case "Pelco D" : ProtocolByte = 3
                Case "Pelco P" : ProtocolByte = 4
                Case "VCL" : ProtocolByte = 5
                Case "AD" : ProtocolByte = 6
                Case "Kalatel" : ProtocolByte = 7
                Case "Panasonic" : ProtocolByte = 8
                Case "Vicon" : ProtocolByte = 9
                Case "Photoscan" : ProtocolByte = 10
            End Select
            Select Case BaudRate
                Case "1200" : ProtocolByte = ProtocolByte + 32
                Case "2400" : ProtocolByte = ProtocolByte + 64
                Case "4800" : ProtocolByte = ProtocolByte + 96
                Case "9600" : ProtocolByte = ProtocolByte + 128
                Case "19200" : ProtocolByte = ProtocolByte + 160
                Case "38400" : ProtocolByte = ProtocolByte + 192
                Case Else : ProtocolByte = ProtocolByte + 0
            End Select
            Data = Data & CharToHex(ProtocolByte)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "#")
            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol
        End Sub

        ''' <summary>
        ''' Writes a text image of the MIC's EEPROM. The first line is the 10-character identifier
        ''' from the "Y" reply, then one line per byte as "AAAA,DD": four-digit address, comma,
        ''' two-digit value, the format UploadEEPROM reads back. The StreamWriter's append argument
        ''' is False, so an existing file is overwritten.
        ''' </summary>
        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
            Dim Sw As New StreamWriter(Filename, False)
            Dim NoofBytes, FromByte, I, ThisByte As Integer
            Data = "Y"
            Send(Data)
            If WaitForResponse(500, "Y") Then
                ' Without a "Y" reply within 500 ms, the download stops, leaving the newly created
                ' file empty.
                Sw.WriteLine(Mid(Response, 8, 10))
            Else
                MsgBox("Invalid Software response from MIC, check communications and MIC software version.", , "Info")
                Sw.Close()
                Exit Sub
            End If
            ' Query "^000000" returns the byte count as four hex digits at characters 8-11, which
            ' also sizes the progress bar.
            Data = "^000000"
            Send(Data)
            If WaitForResponse(Camset.DefaultWait, "^") Then
                NoofBytes = Val("&H" & Mid(Response, 8, 4))
                FromByte = 0
                EEPROMCopier.EEPROMCopierProgress.Maximum = NoofBytes
                EEPROMCopier.EEPROMCopierProgress.Value = 0
            Else
                MsgBox("Did not receive response, check comms connections", , "Info")
                Sw.Close()
                Exit Sub
            End If
            Dim Timeout = 0
            ' Reads in chunks of up to 10 bytes with "^01", the start address and the count, so 25
            ' bytes go as 10 at address 0, 10 at 10 and 5 at 20. Values are the hex pairs from
            ' reply position 8. A missed reply waits 500 ms and resends the unchanged payload,
            ' since Data is rebuilt only when Timeout is 0. Six misses in a row close the partial
            ' file and abort.
            While NoofBytes > 0
                If Timeout = 0 Then
                    If NoofBytes > 10 Then ThisByte = 10 Else ThisByte = NoofBytes
                    Data = "^01" & IntToHex(FromByte) & CharToHex(ThisByte)
                End If
                Send(Data)
                If WaitForResponse(500, "^") Then
                    For I = 0 To ThisByte - 1
                        Sw.WriteLine(IntToHex(FromByte + I) & "," & Mid(Response, I * 2 + 8, 2))
                    Next
                    FromByte = FromByte + ThisByte
                    NoofBytes = NoofBytes - ThisByte
                    EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - NoofBytes
                    Timeout = 0
                Else
                    Timeout += 1
                    Camset.Delay(500)
                    If Timeout > 5 Then
                        MsgBox("Did not receive response, check comms connections", , "Info")
                        Sw.Close()
                        Exit Sub
                    End If
                End If
            End While
            Sw.Close()
        End Sub

        ''' <summary>
        ''' Writes a file in DownloadEEPROM's format back to the MIC. A first line of "VALIDFILE"
        ''' skips the version check. Otherwise it must equal the identifier at characters 8-17 of
        ''' the MIC's "Y" reply, though the check is skipped if the MIC does not answer. The
        ''' StreamReader's second argument, False, turns off byte-order-mark detection.
        ''' </summary>
        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
            Dim Sr As New StreamReader(Filename, False)
            Dim NoofBytes, I, FromByte, ThisByte As Integer
            Dim Temp, LineData As String
            Temp = Sr.ReadLine
            If Temp = "VALIDFILE" Then
                ' Do Nothing
            Else
                ' Reject old files
                Data = "Y"
                Send(Data)
                If WaitForResponse(Camset.DefaultWait, "Y") Then
                    If Temp <> Mid(Response, 8, 10) Then
                        MsgBox("MIC Software versions are not compatible.  Upload cancelled.", , "Information")
                        Sr.Close()
                        Exit Sub
                    End If
                End If
            End If
            ' Calculate Byte Count
            NoofBytes = 0
            ' One line per byte. The string comparison with Nothing treats an empty line as equal
            ' to Nothing, so a blank line ends the count just as the end of the file does.
            While Sr.ReadLine <> Nothing
                NoofBytes += 1
            End While
            Sr.Close()
            EEPROMCopier.EEPROMCopierProgress.Maximum = NoofBytes
            EEPROMCopier.EEPROMCopierProgress.Value = 0
            'Upload Data
            Sr = New StreamReader(Filename, False)
            ' The file is reopened and its header line read and discarded, so reading resumes at
            ' the first byte line.
            LineData = Sr.ReadLine
            FromByte = 0
            Dim Timeout = 0
            While NoofBytes > 0
                ' Lines are checked as each chunk of up to 10 is read. A line's address must equal
                ' the next expected one, or the upload stops with "File Contains Errors"; its
                ' value is the two characters after the comma. The payload is "^02", the start
                ' address, the count and the values.
                If Timeout = 0 Then
                    If NoofBytes > 10 Then ThisByte = 10 Else ThisByte = NoofBytes
                    Data = "^02" & IntToHex(FromByte) & CharToHex(ThisByte)
                    For I = 0 To ThisByte - 1
                        LineData = Sr.ReadLine
                        If FromByte + I = Val("&H" & Mid(LineData, 1, 4)) Then
                            Data = Data & Mid(LineData, 6, 2)
                        Else
                            MsgBox("File Contains Errors", , "Error")
                            Sr.Close()
                            Exit Sub
                        End If
                    Next
                End If
                Send(Data)
                If WaitForResponse(500, "^") Then
                    ' A reply with "0" at character 8 accepts the chunk. Any other value retries
                    ' without delay, while no reply retries after 500 ms. Both kinds of miss share
                    ' the Timeout count, so six in a row abort.
                    If Mid(Response, 8, 1) = "0" Then
                        FromByte = FromByte + ThisByte
                        NoofBytes = NoofBytes - ThisByte
                        EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - NoofBytes
                        Timeout = 0
                    Else
                        Timeout += 1
                        If Timeout > 5 Then
                            MsgBox("Mic reporting errors", , "Info")
                            Sr.Close()
                            Exit Sub
                        End If
                    End If
                Else
                    Timeout += 1
                    Camset.Delay(500)
                    If Timeout > 5 Then
                        MsgBox("Did not receive response, check comms connections", , "Info")
                        Sr.Close()
                        Exit Sub
                    End If
                End If
            End While
            Sr.Close()
            ' Query "^03" ends the upload; only its reply triggers the reboot prompt.
            Data = "^03"
            Send(Data)
            If WaitForResponse(500, "^") Then
                MsgBox("Please Reboot the MIC for the Upload to take effect", , "Info")
            Else
                MsgBox("Did not receive response, check comms connections", , "Info")
                Sr.Close()
                Exit Sub
            End If
        End Sub


        ''' <summary>
        ''' Each thermal setting is a "+" payload of a two-character function code and a
        ''' four-character value, acknowledged with a "+" reply. All but ThermalPerformFFC below
        ''' follow that shape and differ only in those characters.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
            Data = "+790000"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
            Data = "+790001"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
            Data = "+0A0000"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain
            Data = "+0A0001"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalHighGain() Implements Control.ThermalHighGain
            Data = "+0A0002"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
            Data = "+110003"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
            Data = "+110000"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
            Data = "+0B0001"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            Data = "+0B0000"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
            Data = "+130000"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
            Data = "+130005"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
            Data = "+130001"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
            Data = "+130002"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
            Data = "+130003"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
            Data = "+130006"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
            Data = "+100000"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
            Data = "+100001"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
            Data = "+100002"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
            Data = "+100005"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
            Data = "+100006"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
            Data = "+100008"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
            Data = "+100009"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
            Data = "+10000A"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
            Data = "+100007"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
            Data = "+100004"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
            Data = "+100003"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        ''' <summary>
        ''' Contrast fills only the low byte of the value, with the high byte fixed at 00, so 0-255
        ''' fits. Brightness and the FFC period use all four digits from IntToHex.
        ''' </summary>
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
            Data = "+1400" & CharToHex(Contrast)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
            Data = "+15" & IntToHex(Brightness)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        ''' <summary>
        ''' The function code goes out with no value digits.
        ''' </summary>
        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
            Data = "+0C"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            Data = "+0D" & IntToHex(FFCPeriod)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "+")
        End Sub

        ''' <summary>
        ''' Digits and upper-case A-F accumulate, and any other character closes a pair. Each pair
        ''' must be exactly two digits with a value from decimal 21 to 126, so "59 4E" becomes the
        ''' payload "YN". A separator cannot be doubled ("59, 4E" fails at the space), and the text
        ''' must end on a pair. Any error shows a message and nothing is sent.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            'Converts a string of hex values into comms format data
            Dim I As Integer
            Dim TempHex As String = Nothing
            Data = Nothing
            For I = 1 To Len(Command)
                If IsNumeric(Mid(Command, I, 1)) Or Mid(Command, I, 1) Like "[A-F]" Then
                    TempHex = TempHex & Mid(Command, I, 1)
                Else
                    If Len(TempHex) <> 2 Then
                        MsgBox("Incorrectly Formated Command", , "Info")
                        Exit Sub
                    Else
                        If Val("&H" & TempHex) >= 21 And Val("&H" & TempHex) <= 126 Then
                            Data = Data & Chr(Val("&H" & TempHex))
                            TempHex = Nothing
                        Else
                            MsgBox("Invalid Hex Values", , "Info")
                            Exit Sub
                        End If
                    End If
                End If
            Next
            If Len(TempHex) <> 2 Then
                MsgBox("Incorrectly Formated Command", , "Info")
                Exit Sub
            Else
                If Val("&H" & TempHex) >= 21 And Val("&H" & TempHex) <= 126 Then
                    Data = Data & Chr(Val("&H" & TempHex))
                    TempHex = Nothing
                    Send(Data)
                Else
                    MsgBox("Invalid Hex Values", , "Info")
                    Exit Sub
                End If
            End If
        End Sub

        ''' <summary>
        ''' Opens the port at 9600 baud with odd parity, then enables or disables each shared form
        ''' control for this controller. Camset.EnableListChanges stays False throughout, including
        ''' while the baud list is refilled and 9600 selected, and is set True only in the last
        ''' line.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            Camset.EnableListChanges = False
            Camset.SetupCommPort(9600, IO.Ports.Parity.Odd, 8, 1)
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
            PresetsTours.SetTourButton.Enabled = True
            PresetsTours.TourMethod1DwellText.Enabled = True
            PresetsTours.TourMethod1PresetText.Enabled = True
            PresetsTours.LearnAllPresetsButton.Enabled = True
            PresetsTours.PresetNumberButton.Enabled = True
            PresetsTours.GotoPresetButton.Enabled = True
            PresetsTours.LearnPresetButton.Enabled = True
            PresetsTours.PresetNumberText.Enabled = True
            MicSettings.MicBaudRateList.Enabled = True
            CamsetSettings.TwoWire.Enabled = True
            CamsetSettings.HalfDuplex.Enabled = True
            CamsetSettings.FourWire.Enabled = True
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
            AuxQuickStart.SlowZoomCheck.Enabled = True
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
            Camset.ResetMICToolStripMenuItem.Enabled = True
            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True
            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False
            Camset.CamsetBaudRateList.Enabled = True
            ' The baud choices match the cases SetMicComms encodes, and the preselected 9600
            ' matches the rate SetupCommPort opened with above.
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
            SettingsControl.AutoFlipOffRadio.Enabled = True
            SettingsControl.AutoFlipOnRadio.Enabled = True
            SettingsControl.EFlipOffRadio.Enabled = True
            SettingsControl.EFlipOnRadio.Enabled = True
            SettingsIRLowlight.PhotocellIROffRadio.Enabled = True
            SettingsIRLowlight.PhotocellIROnRadio.Enabled = True
            SettingsIRLowlight.AutoIROffRadio.Enabled = True
            SettingsIRLowlight.AutoIROnRadio.Enabled = True
            SettingsCamera.CameraPowerOffRadio.Enabled = True
            SettingsCamera.CameraPowerOnRadio.Enabled = True
            SettingsIRLowlight.MaxGainList.Enabled = True
            SettingsIRLowlight.MinShutterList.Enabled = True
            DefaultLoader.LoadFactoryDefaults.Enabled = True
            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True
            ' Multi-alarm positions 1-8 are enabled and 9-12 disabled, matching presets 50-57 in
            ' LearnMultiAlarmPos.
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
            SettingsControl.HomeToPatternRadio.Enabled = True
            SettingsControl.HomeToPresetRadio.Enabled = True
            SettingsControl.SetHomeTimeButton.Enabled = False
            SettingsControl.HomeSecondsText.Enabled = False
            SettingsControl.HomeMinutesText.Enabled = False
            DefaultLoader.GetMicSettings.Enabled = True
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
            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = True
            RotationAnalyser.TestModeManualRadio.Enabled = True
            RotationAnalyser.RotationAnalyserStart.Enabled = True
            RotationAnalyser.RotationAnalyserStop.Enabled = True
            SettingsCaptions.ToggleCaptionModeButton.Enabled = True
            SettingsCaptions.SetPresetCapButton.Enabled = True
            SettingsCaptions.PresetCaptionNoText.Enabled = True
            SettingsCaptions.SetAllPresetCapButton.Enabled = True
            SettingsCaptions.ClearAllPresetCapButton.Enabled = True
            SettingsCaptions.SetSectorInfoButton.Enabled = True
            SettingsCaptions.SectorEndText.Enabled = True
            SettingsCaptions.SectorStartText.Enabled = True
            SettingsCaptions.SectorNoText.Enabled = True
            SettingsCaptions.SectorCaptionsBasicSetup.Enabled = True
            SettingsCaptions.ToggleCaptionsButton.Enabled = True
            SettingsCaptions.SetDefaultCapButton.Enabled = True
            SettingsCaptions.CaptionColourBlueRadio.Enabled = True
            SettingsCaptions.CaptionColourGreenRadio.Enabled = True
            SettingsCaptions.CaptionColourCyanRadio.Enabled = True
            SettingsCaptions.CaptionColourRedRadio.Enabled = True
            SettingsCaptions.CaptionColourPurpleRadio.Enabled = True
            SettingsCaptions.CaptionColourYellowRadio.Enabled = True
            SettingsCaptions.CaptionColourWhiteRadio.Enabled = True
            SettingsCaptions.CaptionLocationBottomRightRadio.Enabled = True
            SettingsCaptions.CaptionLocationBottomMiddleRadio.Enabled = True
            SettingsCaptions.CaptionLocationBottomLeftRadio.Enabled = True
            SettingsCaptions.CaptionLocationCentreRightRadio.Enabled = True
            SettingsCaptions.CaptionLocationCentreMiddleRadio.Enabled = True
            SettingsCaptions.CaptionLocationCentreLeftRadio.Enabled = True
            SettingsCaptions.CaptionLocationTopRightRadio.Enabled = True
            SettingsCaptions.CaptionLocationTopMiddleRadio.Enabled = True
            SettingsCaptions.CaptionLocationTopLeftRadio.Enabled = True
            SettingsCaptions.CaptionText.Enabled = True
            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = False
            Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = False
            SettingsPrivacy.PrivacySaveButton.Enabled = True
            PrivacyDirectCommands.PrivacySendCommandButton.Enabled = True
            PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = True
            PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = True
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
            Privacy4Calibration.Privacy4CalibrationButton.Enabled = True
            PrivacyDirectCommands.Privacy4ExtendedCommandButton.Enabled = True
            PrivacyDirectCommands.Privacy4ExtendedCommandByte1Text.Enabled = True
            PrivacyDirectCommands.Privacy4ExtendedCommandByte2Text.Enabled = True
            PrivacyDirectCommands.Privacy4ExtendedCommandByte3Text.Enabled = True
            PrivacyDirectCommands.Privacy4ExtendedCommandByte4Text.Enabled = True
            PrivacyDirectCommands.Privacy4GeneralCommandButton.Enabled = True
            PrivacyDirectCommands.Privacy4GeneralCommandByte1Text.Enabled = True
            PrivacyDirectCommands.Privacy4GeneralCommandByte2Text.Enabled = True
            SettingsPrivacy.Privacy4PanOffsetLeftLSBButton.Enabled = True
            SettingsPrivacy.Privacy4PanOffsetLeftMSBButton.Enabled = True
            SettingsPrivacy.Privacy4PanOffsetRightLSBButton.Enabled = True
            SettingsPrivacy.Privacy4PanOffsetRightMSBButton.Enabled = True
            Privacy4Calibration.Privacy4ParameterCalibrationButton.Enabled = True
            Privacy4Calibration.Privacy4ParameterCalibrationDownLargeButton.Enabled = True
            Privacy4Calibration.Privacy4ParameterCalibrationDownSmallButton.Enabled = True
            Privacy4Calibration.Privacy4ParameterCalibrationUpLargeButton.Enabled = True
            Privacy4Calibration.Privacy4ParameterCalibrationUpSmallButton.Enabled = True
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Enabled = True
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte2Text.Enabled = True
            Privacy4Calibration.Privacy4ParameterCallibrationSettingCombo.Enabled = True
            SettingsPrivacy.Privacy4EraseAllMasksButton.Enabled = True
            SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = True
            SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = True
            SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = True
            CommsTesting.CancelCommsTestButton.Enabled = True
            CommsTesting.CommsTestResults2Text.Enabled = True
            CommsTesting.DetectAllMicsButton.Enabled = True
            CommsTesting.CommsTestResultsText.Enabled = True
            CommsTesting.CommsTestButton.Enabled = True
            CommsTesting.AlarmCommsTestRadio.Enabled = True
            CommsTesting.CamCommsTestRadio.Enabled = True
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
            SettingsSerialNumber.ReadSerialNoButton.Enabled = True
            SettingsSerialNumber.ApplySerialNoButton.Enabled = True
            SettingsSerialNumber.SerialNoText.Enabled = True
            EEPROMCopier.UploadEEPROMButton.Enabled = True
            EEPROMCopier.DownloadEEPROMButton.Enabled = True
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
            SettingsSonySet.SonySetCommand1List.Enabled = True
            SettingsSonySet.SonySetValue6Text.Enabled = True
            SettingsSonySet.SonySetValue7Text.Enabled = True
            SettingsSonySet.SonySetValue5Text.Enabled = True
            SettingsSonySet.SonySetValue8Text.Enabled = True
            SettingsSonySet.SonySetValue4Text.Enabled = True
            SettingsSonySet.SonySetValue9Text.Enabled = True
            SettingsSonySet.SonySetValue3Text.Enabled = True
            SettingsSonySet.SonySetValue10Text.Enabled = True
            SettingsSonySet.SonySetValue2Text.Enabled = True
            SettingsSonySet.SonySetOption7List.Enabled = True
            SettingsSonySet.SonySetOption1List.Enabled = True
            SettingsSonySet.SonySetValue1Text.Enabled = True
            SettingsSonySet.SonySetOption2List.Enabled = True
            SettingsSonySet.SonySetOption3List.Enabled = True
            SettingsSonySet.SonySetCommand10List.Enabled = True
            SettingsSonySet.SonySetOption4List.Enabled = True
            SettingsSonySet.SonySetCommand9List.Enabled = True
            SettingsSonySet.SonySetOption5List.Enabled = True
            SettingsSonySet.SonySetCommand8List.Enabled = True
            SettingsSonySet.SonySetOption6List.Enabled = True
            SettingsSonySet.SonySetCommand6List.Enabled = True
            SettingsSonySet.SonySetOption8List.Enabled = True
            SettingsSonySet.SonySetCommand5List.Enabled = True
            SettingsSonySet.SonySetOption9List.Enabled = True
            SettingsSonySet.SonySetCommand4List.Enabled = True
            SettingsSonySet.SonySetOption10List.Enabled = True
            SettingsSonySet.SonySetCommand3List.Enabled = True
            SettingsSonySet.SonySetCommand2List.Enabled = True
            SettingsSonySet.ClearSonySetTableButton.Enabled = True
            SettingsSonySet.SonySetCommand7List.Enabled = True
            SettingsSonySet.SaveSonySetFileButton.Enabled = True
            SettingsSonySet.SonySetPresetNumberList.Enabled = True
            SettingsSonySet.LoadSonySetFileButton.Enabled = True
            SettingsSonySet.CallSonySetPresetButton.Enabled = True
            SettingsSonySet.SetSonySetToMicButton.Enabled = True
            SettingsSonySet.GetSonySetFromMicButton.Enabled = True
            Camset.EnableListChanges = True
        End Sub

        ''' <summary>
        ''' Reads the "]" status reply into the settings forms, two hex digits per byte from
        ''' character 8. Characters 8-9 and 10-11 are feature flags, and 12-13 hold the auto-home
        ''' target and two more flags. Then come minimum shutter at 16-17, maximum gain at 18-19,
        ''' relays and re-arm at 20-21, and lens recalibration at 22-25. The auto-home time in
        ''' seconds is at 26-29; characters 14-15 are not read.
        ''' </summary>
        Public Sub GetMicStatus() Implements Control.GetMicStatus
            Dim CurrentByte As Byte
            Data = "]"
            Send(Data)
            If WaitForResponse(Camset.DefaultWait, "]") Then
                ' The text from position 8 up to, but not including, the last two characters must
                ' be longer than two characters. A reply carrying a single status byte therefore
                ' gets the not-supported message. A timed-out query changes nothing.
                If Len(Mid(Response, 8, Len(Response) - 9)) > 2 Then
                    CurrentByte = Val("&H" & Mid(Response, 8, 2))
                    ' Each setting sets one radio of its pair from one bit, or ticks the PTZ scale
                    ' box. 0x03 selects auto iris and auto focus, unticks PTZ scale and picks the
                    ' off radio for the other five.
                    If (CurrentByte And GET_MIC_SETTINGS_AUTO_IRIS) <> 0 Then AuxQuickStart.AutoIrisRadio.Checked = True Else AuxQuickStart.ManualIrisRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_AUTO_FOCUS) <> 0 Then AuxQuickStart.AutoFocusRadio.Checked = True Else AuxQuickStart.ManualFocusRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_PTZ_SCALE) <> 0 Then AuxQuickStart.PTZScaleCheck.Checked = True Else AuxQuickStart.PTZScaleCheck.Checked = False
                    If (CurrentByte And GET_MIC_SETTINGS_PAN_REVERSE) <> 0 Then SettingsControl.PanReverseOnRadio.Checked = True Else SettingsControl.PanReverseOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_TILT_REVERSE) <> 0 Then SettingsControl.TiltReverseOnRadio.Checked = True Else SettingsControl.TiltReverseOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_IMAGE_FLIP) <> 0 Then SettingsControl.ImageFlipOnRadio.Checked = True Else SettingsControl.ImageFlipOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_WASHWIPE) <> 0 Then SettingsControl.WashwipeOnRadio.Checked = True Else SettingsControl.WashwipeOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_AUTO_ALARM) <> 0 Then SettingsAlarm.AutoAlarmOnRadio.Checked = True Else SettingsAlarm.AutoAlarmOffRadio.Checked = True
                    ' The second byte uses the same mask values for a different set of features.
                    CurrentByte = Val("&H" & Mid(Response, 10, 2))
                    If (CurrentByte And GET_MIC_SETTINGS_MULTI_ALARM) <> 0 Then SettingsAlarm.MultiAlarmOnRadio.Checked = True Else SettingsAlarm.MultiAlarmOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_PHOTOCELL) <> 0 Then SettingsIRLowlight.PhotocellIROnRadio.Checked = True Else SettingsIRLowlight.PhotocellIROffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_CAMERA_PWR_ON) <> 0 Then SettingsCamera.CameraPowerOnRadio.Checked = True Else SettingsCamera.CameraPowerOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_DIGITAL_ZOOM) <> 0 Then SettingsCamera.DigitalZoomOnRadio.Checked = True Else SettingsCamera.DigitalZoomOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_AUTOFLIP) <> 0 Then SettingsControl.AutoFlipOnRadio.Checked = True Else SettingsControl.AutoFlipOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_AUTO_IR) <> 0 Then SettingsIRLowlight.AutoIROnRadio.Checked = True Else SettingsIRLowlight.AutoIROffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_AUTO_LOWLIGHT) <> 0 Then SettingsIRLowlight.AutoLowlightOnRadio.Checked = True Else SettingsIRLowlight.AutoLowlightOffRadio.Checked = True
                    ' The two low bits of characters 12-13 pick the auto-home target: 1 preset, 2
                    ' tour, 3 pattern. If the auto-home flag is set but those bits are 0, no
                    ' auto-home radio changes.
                    If (CurrentByte And GET_MIC_SETTINGS_AUTOHOME) <> 0 Then
                        If (Val("&H" & Mid(Response, 12, 2)) And GET_MIC_SETTINGS_BITS) = GET_MIC_SETTINGS_HOME_TO_PRESET Then SettingsControl.HomeToPresetRadio.Checked = True
                        If (Val("&H" & Mid(Response, 12, 2)) And GET_MIC_SETTINGS_BITS) = GET_MIC_SETTINGS_HOME_TO_TOUR Then SettingsControl.HomeToTourRadio.Checked = True
                        If (Val("&H" & Mid(Response, 12, 2)) And GET_MIC_SETTINGS_BITS) = GET_MIC_SETTINGS_HOME_TO_PATTERN Then SettingsControl.HomeToPatternRadio.Checked = True
                    Else
                        SettingsControl.AutoHomeOffRadio.Checked = True
                    End If

                    ' The same byte is read again, whole, for the IR illumination (4) and e-flip
                    ' (8) flags, independent of the target bits.
                    CurrentByte = Val("&H" & Mid(Response, 12, 2))
                    If (CurrentByte And GET_MIC_SETTINGS_IR_ILLUMINATION) <> 0 Then SettingsIRLowlight.IRIlluminationOnRadio.Checked = True Else SettingsIRLowlight.IRIlluminationOffRadio.Checked = True
                    If (CurrentByte And GET_MIC_SETTINGS_EFLIP) <> 0 Then SettingsControl.EFlipOnRadio.Checked = True Else SettingsControl.EFlipOffRadio.Checked = True

                    ' Shutter and gain codes start at 2 and map to list index code minus 2, so 5
                    ' selects index 3; codes below 2 blank the list text.
                    If Val("&H" & Mid(Response, 16, 2)) >= 2 Then SettingsIRLowlight.MinShutterList.SelectedIndex = Val("&H" & Mid(Response, 16, 2)) - 2 Else SettingsIRLowlight.MinShutterList.Text = Nothing
                    If Val("&H" & Mid(Response, 18, 2)) >= 2 Then SettingsIRLowlight.MaxGainList.SelectedIndex = Val("&H" & Mid(Response, 18, 2)) - 2 Else SettingsIRLowlight.MaxGainList.Text = Nothing
                    CurrentByte = Val("&H" & Mid(Response, 20, 2))
                    ' Relay byte example: 0x25 (37) sets relay 1 normally open and relay 2
                    ' normally closed. It puts relay 1 on alarms 1-4 and relay 2 on alarms 1-8,
                    ' and 37 And 48 = 32 selects the ReArm10 radio.
                    If (CurrentByte And 1) <> 0 Then SettingsAlarm.Relay1NormOpenRadio.Checked = True Else SettingsAlarm.Relay1NormClosedRadio.Checked = True
                    If (CurrentByte And 2) <> 0 Then SettingsAlarm.Relay2NormOpenRadio.Checked = True Else SettingsAlarm.Relay2NormClosedRadio.Checked = True
                    If (CurrentByte And 4) <> 0 Then SettingsAlarm.Relay1Alarms1to4Radio.Checked = True Else SettingsAlarm.Relay1Alarms1to8Radio.Checked = True
                    If (CurrentByte And 8) <> 0 Then SettingsAlarm.Relay2Alarms5to8Radio.Checked = True Else SettingsAlarm.Relay2Alarms1to8Radio.Checked = True
                    Select Case (CurrentByte And 48)
                        Case 0 : SettingsAlarm.ReArm1Radio.Checked = True
                        Case 16 : SettingsAlarm.ReArm5Radio.Checked = True
                        Case 32 : SettingsAlarm.ReArm10Radio.Checked = True
                        Case 48 : SettingsAlarm.ReArm60Radio.Checked = True
                    End Select
                    SettingsCamera.LensRecalInactivityText.Text = Val("&H" & Mid(Response, 22, 2))
                    SettingsCamera.LensRecalPeriodText.Text = Val("&H" & Mid(Response, 24, 2))
                    ' The auto-home time is in seconds, so 0x00B4 = 180 shows 3 minutes and 0
                    ' seconds.
                    SettingsControl.HomeMinutesText.Text = Format(Val("&H" & Mid(Response, 26, 4)) \ 60, "")
                    SettingsControl.HomeSecondsText.Text = Format(Val("&H" & Mid(Response, 26, 4)) Mod 60, "")
                Else
                    MsgBox("This Mic does not support this feature", , "Info")
                End If
            End If

        End Sub

        ''' <summary>
        ''' The auto-home targets and the off switch are reserved presets 204, 205, 215 and 206.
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
        End Sub

        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
        End Sub

        ''' <summary>
        ''' The payload is "C", then the preset and command numbers as hex bytes, CommandData copied
        ''' as given, and "FF". The read counterpart below fetches the stored data with an "E"
        ''' query.
        ''' </summary>
        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
            Data = "C"
            Data = Data & CharToHex(PresetNumber)
            Data = Data & CharToHex(CommandNumber)
            Data = Data & CommandData
            Data = Data & "FF"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "C")
        End Sub

        ''' <summary>
        ''' Returns the reply text from position 8 up to, but not including, the last two
        ''' characters. It returns Nothing when no "E" reply arrives.
        ''' </summary>
        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            ReadSonySetCommand = Nothing
            Data = "E"
            Data = Data & CharToHex(PresetNumber)
            Data = Data & CharToHex(CommandNumber)
            Send(Data)
            If WaitForResponse(Camset.DefaultWait, "E") Then
                ReadSonySetCommand = Mid(Response, 8, Len(Response) - 9)
            End If
        End Function

        ''' <summary>
        ''' Set 1 calls preset 240 and set 3 calls preset 242.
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

        ''' <summary>
        ''' Queries "I" with a zero zone number. The count is four hex digits at characters 8-11,
        ''' and the Integer result stays 0 when no reply comes.
        ''' </summary>
        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
            Data = "I000000"
            Send(Data)
            If WaitForResponse(Camset.DefaultWait, "I") Then
                Privacy4GetZoneCount = Val("&H" & Mid(Response, 8, 4))
            End If
        End Function

        ''' <summary>
        ''' Reads one zone with "I01" and the zone number in four hex digits, waiting up to 500 ms.
        ''' Eight four-digit fields follow from character 8, in the order pan, tilt, zoom, cursor X,
        ''' cursor Y, mode, mask, XX. That is the same order Privacy4UploadZoneData writes them, and
        ''' each passes through IntToUInt.
        ''' </summary>
        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
            Data = "I01"
            Data = Data & IntToHex(ZoneNumber)
            Send(Data)
            If WaitForResponse(500, "I") Then
                Privacy4DownloadZoneData.PanPos = IntToUInt(Val("&H" & Mid(Response, 8, 4)))
                Privacy4DownloadZoneData.TiltPos = IntToUInt(Val("&H" & Mid(Response, 12, 4)))
                Privacy4DownloadZoneData.ZoomPos = IntToUInt(Val("&H" & Mid(Response, 16, 4)))
                Privacy4DownloadZoneData.CursorX = IntToUInt(Val("&H" & Mid(Response, 20, 4)))
                Privacy4DownloadZoneData.CursorY = IntToUInt(Val("&H" & Mid(Response, 24, 4)))
                Privacy4DownloadZoneData.Mode = IntToUInt(Val("&H" & Mid(Response, 28, 4)))
                Privacy4DownloadZoneData.Mask = IntToUInt(Val("&H" & Mid(Response, 32, 4)))
                Privacy4DownloadZoneData.XX = IntToUInt(Val("&H" & Mid(Response, 36, 4)))
            End If
        End Function

        ''' <summary>
        ''' Zones are written under the letter "J", not the "I" used to read them, and the wait is
        ''' for a "J" reply.
        ''' </summary>
        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
            Data = "J02"
            Data = Data & IntToHex(NewZone.PanPos)
            Data = Data & IntToHex(NewZone.TiltPos)
            Data = Data & IntToHex(NewZone.ZoomPos)
            Data = Data & IntToHex(NewZone.CursorX)
            Data = Data & IntToHex(NewZone.CursorY)
            Data = Data & IntToHex(NewZone.Mode)
            Data = Data & IntToHex(NewZone.Mask)
            Data = Data & IntToHex(NewZone.XX)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "J")
        End Sub

        ''' <summary>
        ''' "F02" carries two bytes and "F03" four. Privacy4EraseAllMasks sends the "F02" form with
        ''' the single byte 0D. All three wait for an "F" reply.
        ''' </summary>
        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand
            Data = "F02"
            Data = Data & CharToHex(Byte1)
            Data = Data & CharToHex(Byte2)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "F")
        End Sub

        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand
            Data = "F03"
            Data = Data & CharToHex(Byte1)
            Data = Data & CharToHex(Byte2)
            Data = Data & CharToHex(Byte3)
            Data = Data & CharToHex(Byte4)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "F")
        End Sub

        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks
            Data = "F020D"
            Send(Data)
            WaitForResponse(Camset.DefaultWait, "F")
        End Sub

        ''' <summary>
        ''' IR illumination, the privacy mount configurations and e-flip use more reserved presets,
        ''' in the range 178 to 185.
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

        End Sub

        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

        End Sub

        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub

    End Class
End Module
