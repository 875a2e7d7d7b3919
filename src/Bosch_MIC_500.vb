''' <summary>
''' Turns calls on the Control interface into short binary frames for one kind of camera mount, and
''' parses the bytes that come back over the serial link. Most commands go through four frame
''' builders. ManualControl packs the current pan, tilt, zoom, focus and iris flags into a
''' three-byte movement frame. LearnPreset, GotoPreset and SetAux split a number into an opcode byte
''' and a seven-bit remainder. Send then adds a length byte, two address bytes and a seven-bit
''' checksum before calling Communications.Transmit. Incoming bytes arrive one at a time in
''' ReceiveData, which collects a fixed-length reply while CommandResponse is set and otherwise
''' assembles LF/CR-framed boot text. The query methods set ResponseLength and CommandResponse
''' before sending, wait in WaitForResponse, write the decoded values straight onto shared forms,
''' and clear CommandResponse afterwards.
''' </summary>
Module Bosch_MIC_500_Module
    ''' <summary>
    ''' Keeps all link state in instance fields, so one instance serves one serial link. The
    ''' movement flags persist between calls, and the reply fields (Response, ResponseLength,
    ''' ResponseSaved, CommandResponse) are shared between the query methods and ReceiveData.
    ''' Nothing here locks these fields. WaitForResponse runs Application.DoEvents while a query
    ''' waits, so UI handlers can re-enter this class in the middle of a query.
    ''' </summary>
    Public Class Bosch_MIC_500
        Implements Control

        ''' <summary>
        ''' Frame body shared by the command methods: each one builds its message-type byte and data
        ''' here, then passes it to Send. Because it is a field, any method that runs during a
        ''' DoEvents wait overwrites it. Send works on its own ByVal copy, so the header and
        ''' checksum it adds never appear in this field.
        ''' </summary>
        Dim Data As String

        'Variables for PTZ, Aux controls etc
        Dim FocusFarBit As Boolean
        ''' <summary>
        ''' Movement flags read by ManualControl on every frame. Each direction method sets only its
        ''' own axis (its On flag, direction flag and speed), so motions add up: after Left then
        ''' ZoomIn, the second frame still carries the pan. Only StopMic clears the On flags for
        ''' pan, tilt, zoom and focus. Direction flags such as PanRight keep their value, but they
        ''' are ignored while their On flag is False.
        ''' </summary>
        Dim ZoomOn As Boolean
        Dim ZoomOutBit As Boolean
        Dim TiltOn As Boolean
        Dim TiltDown As Boolean
        Dim PanOn As Boolean
        Dim PanRight As Boolean
        Dim CloseIris As Boolean
        ''' <summary>
        ''' Starts True so that frames sent before any iris command carry no iris bits in byte 2 of
        ''' the manual frame.
        ''' </summary>
        Dim StopIris As Boolean = True
        Dim FocusOn As Boolean

        'Variables for Waiting for a Response
        Dim Response As String
        ''' <summary>
        ''' Last byte passed to ReceiveData, used for two jobs. A value of 10 (LF) arms the start of
        ''' a boot-text line. After a completed reply it supplies the first of the two characters
        ''' that are read as the next ResponseLength.
        ''' </summary>
        Dim PreviousByte As Byte
        ''' <summary>
        ''' Holds MessageTypeNothing or MessageTypeBoot as set by ReceiveData; in boot mode,
        ''' printable bytes are appended to Response until the next LF.
        ''' </summary>
        Dim MessageType As Byte
        ''' <summary>
        ''' Reset when a boot line starts and increased for every byte received during that line,
        ''' printable or not.
        ''' </summary>
        Dim ReceiveCount As Integer
        ''' <summary>
        ''' Number of characters that completes a command reply in ReceiveData: 37 for the position
        ''' poll in PotTest and 11 for each statistics item.
        ''' </summary>
        Dim ResponseLength As Integer
        ''' <summary>
        ''' Completion flag. ReceiveData sets it when Response reaches ResponseLength,
        ''' WaitForResponse clears it before waiting and returns it, and the end of a boot line also
        ''' clears it.
        ''' </summary>
        Dim ResponseSaved As Boolean

        'Variables For The Potentiometer Test
        Dim PotTestControl As Integer

        ''' <summary>
        ''' Chooses the receive path. True sends every incoming byte into Response as part of a
        ''' fixed-length reply; False sends bytes through the LF/CR boot-text parser. The query
        ''' methods set it before sending and clear it after their last wait, so unprompted text is
        ''' parsed only between queries.
        ''' </summary>
        Dim CommandResponse As Boolean
        Dim CommsDirection As Byte = 2

        Dim StartCommsSelection As Integer
        Dim TestCancelled As Boolean

        Dim XPos As Integer

        'Constants For different commands

        'General constants
        Const MaxPresetNo = 34
        ''' <summary>
        ''' Values for MessageType; ReceiveData assigns only MessageTypeNothing and MessageTypeBoot.
        ''' </summary>
        Const MessageTypeNothing = 0
        Const MessageTypeBoot = 1
        Const MessageTypeReply = 2
        ''' <summary>
        ''' Upper bound applied by ScaleSpeed. It fits the four-bit speed fields in ManualControl:
        ''' tilt in the low bits of byte 1, pan in bits 3 to 6 of byte 2.
        ''' </summary>
        Const MaxSpeed = 15 'Maximum speed used in manual control
        ''' <summary>
        ''' LearnHomePosition stores this number, so learning home and learning preset 1 in the pot
        ''' test send the same preset number.
        ''' </summary>
        Const HOME_POSITION = 1
        ''' <summary>
        ''' Preset numbers from here down select functions rather than positions. The methods that
        ''' use them pass them to LearnPreset, except MENU_ON_PRESET and START_UP_TEST_PRESET, which
        ''' go through GotoPreset. Numbers of 128 and above are split there into an opcode offset
        ''' and a seven-bit remainder.
        ''' </summary>
        Const WASHWIPE_PRESET = 62
        Const AUTO_ALARM_GOTO_PRESET = 63
        ''' <summary>
        ''' Base for LearnMultiAlarmPos, which adds AlarmNo - 1: alarm 1 learns 50 and alarm 8
        ''' learns 57.
        ''' </summary>
        Const MULTI_ALARM_PRESET = 50
        Const FIND_END_STOPS = 98
        Const SHOW_STARTUP_MESS = 99
        Const IR_ILLUMINATION_ON_PRESET = 178
        Const IR_ILLUMINATION_OFF_PRESET = 179
        Const E_FLIP_ON_PRESET = 180
        Const E_FLIP_OFF_PRESET = 181
        Const PRIVACY_UPRIGHT_PRESET = 182
        Const PRIVACY_CANTED_PRESET = 183
        Const PRIVACY_INVERTED_PRESET = 184
        Const PRIVACY_INVERTED_IR_PRESET = 185
        Const PICTURE_FLIP_MIRROR_ON_PRESET = 188
        Const PICTURE_FLIP_MIRROR_OFF_PRESET = 189
        Const TILT_REVERSE_ON_PRESET = 190
        Const TILT_REVERSE_OFF_PRESET = 191
        Const PHOTOCELL_IR_ON_PRESET = 192
        Const PHOTOCELL_IR_OFF_PRESET = 193
        Const PAN_REVERSE_ON_PRESET = 194
        Const PAN_REVERSE_OFF_PRESET = 195
        Const AUTO_IR_ON_PRESET = 196
        Const AUTO_IR_OFF_PRESET = 197
        Const INTERMITANT_WIPE_ON_PRESET = 198
        Const INTERMITANT_WIPE_OFF_PRESET = 199
        Const SOFTLIMIT_TOP_LEFT_PRESET = 200
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = 201
        Const NONDWELL_TOP_LEFT_PRESET = 202
        Const NONDWELL_BOTTOM_RIGHT_PRESET = 203
        Const AUTOHOME_PRESET1_PRESET = 204
        Const AUTOHOME_SEQUENCE_PRESET = 205
        Const AUTOHOME_PATTERN_PRESET = 215
        Const AUTOHOME_OFF_PRESET = 206
        Const MULTI_ALARM_ON_PRESET = 207
        Const MULTI_ALARM_OFF_PRESET = 208
        Const DIGITAL_ZOOM_DISABLE = 209
        Const DIGITAL_ZOOM_ENABLE = 210
        Const SET_TOUR1_PRESET = 211
        Const SET_TOUR6_PRESET = 216
        Const AUTOFLIP_ON_PRESET = 217
        Const AUTOFLIP_OFF_PRESET = 218
        Const WASHWIPE_ON_PRESET = 219
        Const WASHWIPE_OFF_PRESET = 220

        ''' <summary>
        ''' The range 221 to 235 covers exactly the fifteen privacy command numbers listed below.
        ''' </summary>
        Const PRIVACY_PRESET_START = 221
        Const PRIVACY_PRESET_END = 235

        'Privacy Features - Pelco D only Supported By PAM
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

        Const AUTO_ALARM_ON_PRESET = 236
        Const AUTO_ALARM_OFF_PRESET = 237
        Const AUTO_LOWLIGHT_ON_PRESET = 238
        Const AUTO_LOWLIGHT_OFF_PRESET = 239
        Const CAMERA_COMMAND_PRESET1 = 240
        Const CAMERA_COMMAND_PRESET10 = 250
        Const CAMERA_RECALIBRATE_PRESET = 251
        Const RESET_PRESETS_PRESET = 255
        ''' <summary>
        ''' These two are recalled with GotoPreset (opcode offset 5) rather than learned:
        ''' DisplayMenu sends 85 and SelfDiagnosis sends 86.
        ''' </summary>
        Const MENU_ON_PRESET = 85
        Const START_UP_TEST_PRESET = 86

        Const PATTERN_ONE_PLAY_PRESET = 87
        Const PATTERN_ONE_STOP_PRESET = 88
        Const PATTERN_ONE_RECORD_PRESET = 89
        Const PATTERN_TWO_PLAY_PRESET = 90
        Const PATTERN_TWO_STOP_PRESET = 91
        Const PATTERN_TWO_RECORD_PRESET = 92

        Const PRESET_TOUR_1_START_PRESET = 93
        Const PRESET_TOUR_2_START_PRESET = 94
        Const PRESET_TOUR_3_START_PRESET = 95
        Const PRESET_TOUR_4_START_PRESET = 96

        'Aux Commands
        Const Aux_Auto_Pan = 2
        ''' <summary>
        ''' Aux numbers for SetAux: opcode offset 1 switches a function on and offset 2 switches it
        ''' off. Numbers below 128 go out as the remainder byte alone. Aux_Wipe, Aux_Wash and the
        ''' address and protocol-change numbers are above 127 and use the split form.
        ''' </summary>
        Const Aux_Auto_Iris = 3
        Const Aux_Auto_Focus = 4
        Const Aux_Start_Preset_Tour_2 = 7
        Const Aux_Start_Preset_Tour_1 = 8
        Const Aux_AutoHome = 9
        Const Aux_Play_Pattern_Tour_1 = 50
        Const Aux_Play_Pattern_Tour_2 = 52
        Const Aux_IR = 57
        Const Aux_Record_Pattern_Tour_1 = 100
        Const Aux_Record_Pattern_Tour_2 = 101
        Const Aux_Wipe = 401
        Const Aux_Wash = 402
        ''' <summary>
        ''' Aux_PTZ_Scale has the same value (7) as Aux_Start_Preset_Tour_2, and Aux_Cam_Power has
        ''' the same value (9) as Aux_AutoHome, so each pair produces identical frames.
        ''' </summary>
        Const Aux_PTZ_Scale = 7
        Const Aux_Cam_Power = 9
        Const Aux_OSD = 60
        Const Aux_Digital_Zoom = 80
        ''' <summary>
        ''' ChangeAddress sends both of these switched on, in this order, before it addresses the
        ''' final frame to the new address.
        ''' </summary>
        Const Aux_Address_1 = 246
        Const Aux_Address_2 = 292
        ''' <summary>
        ''' SetMicComms sends these two switched on, then sends the combined protocol and baud byte
        ''' as a third aux number.
        ''' </summary>
        Const Protocol_Change_1 = 417
        Const Protocol_Change_2 = 418

        ''' <summary>
        ''' Raw percentages stored by Left/Right and Up/Down. ManualControl converts them with
        ''' ScaleSpeed each time it builds a frame, so the stored value is never the 1 to 15 step
        ''' itself.
        ''' </summary>
        Dim PanSpeed As Integer
        Dim TiltSpeed As Integer

        Public Function GetPosition() As MICPosition Implements Control.GetPosition


        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition


        End Sub

        ''' <summary>
        ''' Home is preset number 1, so this frame is identical to LearnPreset(1): body 0x07, 4, 1.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub

        'Potentiometer Test
        Public Sub PotTest() Implements Control.PotTest

            ' Each call performs one step chosen by PotTestControl. Step 0 polls the position
            ' once; steps 1 to 9 send a single movement or preset command and reset PotTestControl
            ' to 0, so the next call goes back to polling. The 37-character length is set before
            ' every step because ReceiveData may have replaced it after the previous reply.
            ResponseLength = 37

            Select Case PotTestControl

                Case 0 'Continous polling of the position while the test in running

                    ' Position request with message type 0x21. CommandResponse is set before Send
                    ' so the reply bytes are collected into Response and do not go through the
                    ' boot-text parser.
                    Data = Chr(&H21) & Chr(&H0) & Chr(&H0) 'Retrieve the position
                    CommandResponse = True
                    Send(Data)

                    ' WaitForResponse clears Response and returns True only if 37 characters
                    ' arrive within 500 ms. On a timeout nothing is written to the forms, the file
                    ' or the graph.
                    If WaitForResponse(500) = True Then 'Data received back

                        ' Reply fields are 4-character hex groups. For pan: hall period at 5, PWM
                        ' at 9, position at 13. For tilt: the same at 21, 25 and 29. The supply
                        ' reading is at 33.
                        Dim TempPanPosition As Integer = Val("&H" & Mid(Response, 13, 4))
                        Dim TempPanSpeed As Integer
                        ' Each group is read with Val("&H" & four characters), so "01F4" gives
                        ' 500. Val stops at the first character that is not a hex digit. The speed
                        ' labels further down show the hall-period group from character 5 or 21.
                        Dim TempPanPWM As Integer = Val("&H" & Mid(Response, 9, 4))
                        Dim TempPanHallPeriod As Integer = Val("&H" & Mid(Response, 5, 4))
                        Dim TempTiltPosition As Integer = Val("&H" & Mid(Response, 29, 4))
                        Dim TempTiltSpeed As Integer
                        Dim TempTiltPWM As Integer = Val("&H" & Mid(Response, 25, 4))
                        Dim TempTiltHallPeriod As Integer = Val("&H" & Mid(Response, 21, 4))
                        Dim PSULevel As Single

                        ' Positions 33 to 36 lie within the 37 characters that complete the
                        ' reply, so this group holds the whole supply reading.
                        Dim BMC As Integer = Val("&H" & Mid(Response, 33, 4))

                        ' The same reading is scaled in one of two ways, depending on the selected
                        ' control-card radio. Worked: BMC = &H0258 = 600 gives 600 * 2 / 100 =
                        ' 12.00 V with the 6E radio checked; otherwise 600 * 0.04981 = 29.886,
                        ' shown as 29.89 V. SetupForm disables both radios, so whichever was
                        ' checked before stays in effect.
                        If Universal_Camset.MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
                            PSULevel = BMC * 2 / 100
                        Else
                            PSULevel = BMC * 0.04981
                        End If

                        'Test For Min Max Pan PWM
                        If TempPanPWM < Camset.MinPanPWM Then
                            ' The minimum and maximum live on Camset rather than in this class, so
                            ' they carry over between PotTest calls; this method only ever widens
                            ' them.
                            Camset.MinPanPWM = TempPanPWM
                        End If
                        If TempPanPWM > Camset.MaxPanPWM Then
                            Camset.MaxPanPWM = TempPanPWM
                        End If

                        'Test For Min Max Tilt PWM
                        If TempTiltPWM < Camset.MinTiltPWM Then
                            Camset.MinTiltPWM = TempTiltPWM
                        End If
                        If TempTiltPWM > Camset.MaxTiltPWM Then
                            Camset.MaxTiltPWM = TempTiltPWM
                        End If

                        'Update Counter, Running Total and Averages.
                        With Camset
                            ' Both counters go up once per successful poll, and each average is
                            ' recomputed from its running total. Worked: a pan PWM total of 1200
                            ' after 3 readings gives AveragePanPWM = 1200 / 3 = 400. A timed-out
                            ' poll adds nothing, so the averages cover received readings only.
                            .PotTestReading += 1
                            .PWMCount += 1
                            .PanPWMTotal += TempPanPWM
                            .TiltPWMTotal += TempTiltPWM
                            Camset.AveragePanPWM = (Camset.PanPWMTotal / Camset.PWMCount)
                            Camset.AverageTiltPWM = (Camset.TiltPWMTotal / Camset.PWMCount)
                        End With

                        'Place Pan Results on Form
                        MotorTestMain.PanPosLabel.Text = Format(TempPanPosition, "")
                        MotorTestMain.PanPWMLabel.Text = Format(TempPanPWM, "")
                        MotorTestMain.PanSpeedLabel.Text = Format(TempPanHallPeriod, "")

                        'Place Tilt Results on Form
                        MotorTestMain.TiltPosLabel.Text = Format(TempTiltPosition, "")
                        MotorTestMain.TiltPWMLabel.Text = Format(TempTiltPWM, "")
                        MotorTestMain.TiltSpeedLabel.Text = Format(TempTiltHallPeriod, "")

                        'Put The Min Max And Average for Tilt and Pan on Form
                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")
                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")

                        'Add Power supply value to the form
                        MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") & " V"

                        'Write Pot data to XML file
                        MotorTestMain.WritePotTestToXML(CInt(Camset.PWMCount), TempPanPosition, TempPanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TempTiltPosition, TempTiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                        'Plot The Data
                        MotorTestMain.PlotGraph(Camset.PotTestReading, TempPanPosition, TempPanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TempTiltPosition, TempTiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                    Else

                        ' After a timed-out poll, this call waits an extra second before the final
                        ' 50 ms delay. While the unit is silent, each polling call therefore takes
                        ' about 500 + 1000 + 50 = 1550 ms.
                        Camset.Delay(1000)

                        'Do Not Plot Any Data

                        Response = "" 'Clear Out Response
                    End If

                    ' Cleared on both paths, so bytes that arrive between polls fall through to
                    ' the boot-text handling in ReceiveData.
                    CommandResponse = False

                ' Sweep steps pass the motor-test trackbar value as a percentage, which
                ' ManualControl scales with ScaleSpeed. Up/Down and Left/Right set only their own
                ' axis, so a tilt sweep followed by a pan sweep moves both axes until step 5 calls
                ' StopMic.
                Case 1 'Pot Make Scope Do Sweep up
                    Up(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 2 'Pot Make Scope Do Sweep Down
                    Down(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 3 'Pot Make Scope Do Sweep Left
                    Left(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 4 'Pot Make Scope Do Sweep Right
                    Right(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 5  'Pot Make Scope Stop
                    StopMic()
                    PotTestControl = 0
                Case 6 'Pot Test Learn preset 1 position
                    ' Sends the same frame as LearnHomePosition, body 0x07, 4, 1.
                    LearnPreset(1)
                    PotTestControl = 0
                Case 7 'Pot Test Learn preset 2 position
                    LearnPreset(2)
                    PotTestControl = 0
                Case 8 'Pot Test Goto preset 1
                    ' Steps 8 and 9 recall the two presets learned in steps 6 and 7 through
                    ' GotoPreset, with bodies 0x07, 5, 1 and 0x07, 5, 2.
                    GotoPreset(1)
                    PotTestControl = 0
                Case 9 'Pot Test Goto preset 2
                    GotoPreset(2)
                    PotTestControl = 0

            End Select

            ' Runs after every step, including the timeout path, so consecutive calls are at least
            ' 50 ms apart.
            Universal_Camset.Camset.Delay(50)
        End Sub


#Region "Received Data Control"
        'Receive Data From The Mic
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            'Routine To Convert The Passed Characted into Hex for Serial Debugging

            Dim MessageNumber As Integer = 0
            ' Collects the digits found in the five characters that follow the "ID is:" marker in
            ' a boot line.
            Dim ItemNo As String = ""
            ' Every byte is logged in hex before any parsing, so the log shows bytes from both
            ' receive paths, including bytes the boot parser later drops.
            Communications.Receive(CharToHex(Receive))

            Dim I As Integer

            'Deal With Data If In A Message
            If CommandResponse = True Then

                ' In reply mode every byte is kept, control characters included, unlike the
                ' printable-only filter used in boot mode.
                Response = Response & Chr(Receive)

                'Finished message
                If Len(Response) >= ResponseLength Then
                    ' Response is not cleared here. While CommandResponse stays True, each further
                    ' byte also meets the length test, so ResponseSaved stays True and the status
                    ' label and ResponseLength are rebuilt for every extra byte until
                    ' WaitForResponse starts a new wait.
                    ResponseSaved = True
                    ' After a completed reply, ResponseLength is replaced by the last two received
                    ' characters read as a hex number. GetTempHumidity and GetTimers set it to 11
                    ' again before each request, and PotTest sets it to 37 on every call. If
                    ' the two characters are not hex digits, Val gives 0, and the next single byte
                    ' then completes a reply.
                    ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                    ' The label is rebuilt as "Receive :: " followed by CharToHex of each reply
                    ' character, with a comma after every one, the last included.
                    Camset.ReceiveStatusLabel.Text = "Receive :: "

                    For I = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, I, 1))) & ","
                    Next

                End If
            Else

                ' Outside reply mode, LF (10) ends a line. The collected text goes to the boot
                ' form only when a boot line was active, but Response, ResponseSaved and
                ' MessageType are reset in every case.
                If Receive = 10 Then

                    If MessageType = MessageTypeBoot Then

                        'Writing to Boot messahe form
                        MessageNumber = InStr(Response, "ID is:", CompareMethod.Binary)

                        ' If p is where the marker starts, p to p+5 hold the marker, so p+6 to
                        ' p+10 are checked; non-digits are skipped rather than ending the scan.
                        ' Worked: in "ID is: 42", p+6 is the space and p+7 and p+8 give "42", so
                        ' ItemNo is "42". "ID is: 4x2" also gives "42".
                        If MessageNumber > 0 Then
                            For I = 1 To 5
                                If Mid(Response, MessageNumber + 5 + I, 1) Like "[0-9]" Then
                                    ItemNo = ItemNo & Mid(Response, MessageNumber + 5 + I, 1)
                                End If
                            Next
                            ' A line that contains the ID marker clears the boot box first, so the
                            ' box then begins with that line. The address box changes only when at
                            ' least one digit was found.
                            Camset.BootMessage.Text = ""
                            If ItemNo <> "" Then Camset.CurrentAddress.Text = ItemNo
                        End If

                        ' Every completed boot line is appended with CRLF, including the ID line
                        ' just placed at the top.
                        Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbCrLf

                    End If

                    Response = ""
                    ResponseSaved = False
                    MessageType = MessageTypeNothing

                End If 'End of response preparation

                ' Boot text is recognised only as LF followed by CR. Both Exit Sub branches skip
                ' the PreviousByte update at the end, so after an LF followed by other bytes
                ' PreviousByte stays 10 and every byte is dropped until a CR arrives. After the CR
                ' the state is Boot and this test no longer applies. Bytes that arrive while
                ' MessageType is Nothing and no LF came before them are not stored at all.
                If MessageType = MessageTypeNothing And PreviousByte = 10 Then

                    If Receive = 13 Then
                        MessageType = MessageTypeBoot
                        ReceiveCount = 0
                        Exit Sub
                    Else
                        Exit Sub
                    End If

                End If

                If MessageType = MessageTypeBoot Then
                    ' Only printable bytes 32 to 127 are stored; CR and other control bytes are
                    ' counted but dropped.
                    If Receive >= 32 And Receive <= 127 Then
                        Response = Response & Chr(Receive)
                    End If
                    ReceiveCount = ReceiveCount + 1
                End If


            End If

            ' Reached on every path except the two Exit Sub lines above.
            PreviousByte = Receive

        End Sub


        'Wait For Response Function


        Function WaitForResponse(ByVal WaitmS As Integer) As Boolean
            Dim Start As Double

            ' Clearing both here means a reply counts only if it completes during this wait; any
            ' bytes received before the call are discarded.
            ResponseSaved = False
            Response = ""

            ' Timer counts seconds, so the wait is divided by 1000: a 500 ms wait ends 0.5 s after
            ' the start. The elapsed time is taken modulo one day, so a wait that crosses midnight
            ' still times out.
            Start = DateAndTime.Timer
            Do While ResponseSaved = False And ((DateAndTime.Timer - Start + 86400) Mod 86400) < (WaitmS / 1000)
                ' DoEvents lets queued UI events run during the wait, so handlers can call back
                ' into this class and change Data, Response or CommandResponse before the loop
                ' ends. The loop does not sleep between checks.
                Application.DoEvents()
            Loop

            ' True only when ReceiveData reported a complete reply in time. False leaves in
            ' Response whatever partial bytes arrived.
            WaitForResponse = ResponseSaved

        End Function

#End Region

        ''' <summary>
        ''' Written by the UI and read by the next PotTest call. Values other than 0 to 9 match no
        ''' case, so PotTest then only waits 50 ms per call and never resets the value.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

            'Sets whether to move left right up or down in a sweep

            PotTestControl = Control

        End Sub

        ''' <summary>
        ''' Returns MaxPresetNo (34); the function numbers this class sends itself, which go up to
        ''' 255, are not part of this value.
        ''' </summary>
        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            MaxPreset = MaxPresetNo
        End Function

        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

            'There are 128 possible movements and 56 presets.
            'The presets are allocated 128-183. To be 128 bytes are added to the movements
            'If needed. If the preset > 128 and less than 184, then the lowest 3 bits are set

            Dim Remainder As Integer = 0
            Dim Whole As Integer = 0

            Data = Chr(&H7)

            ' Encoding shared with LearnPreset and SetAux. A number below 128 goes out whole as
            ' the remainder byte, with Whole = 0. Otherwise the low seven bits form the remainder,
            ' and bits 7 to 9 (mask 896) divided by 8 give Whole as a multiple of 16, from 16 to
            ' 112. Bits above bit 9 are not carried, so 1024 and above lose their high part.
            If Preset < 128 Then
                Remainder = Preset
            Else
                Remainder = Preset And 127
                Whole = (Preset And 896) \ 8
            End If

            ' Offset 5 marks a recall. Worked: Preset 200 gives Remainder = 200 And 127 = 72 and
            ' Whole = (200 And 896) \ 8 = 16, so the body is 0x07, 21, 72. Preset 50 gives 0x07,
            ' 5, 50.
            Data = Data & Chr(Whole + 5) & Chr(Remainder)

            Send(Data)


        End Sub

        ''' <summary>
        ''' Same split as GotoPreset, with opcode offset 4. Most function switches in this class
        ''' call it with a fixed number. Worked: PAN_REVERSE_ON_PRESET (194) gives Remainder 66 and
        ''' Whole 16, so the body is 0x07, 20, 66.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

            Dim Remainder As Integer = 0
            Dim Whole As Integer = 0

            Data = Chr(&H7)

            If Preset < 128 Then
                Remainder = Preset
            Else
                Remainder = Preset And 127
                Whole = (Preset And 896) \ 8
            End If

            Data = Data & Chr(Whole + 4) & Chr(Remainder)
            ' The wait comes before transmitting, so every setting routed through this method pays
            ' 50 ms, and two learn commands issued back to back go out at least 50 ms apart.
            Camset.Delay(50)
            Send(Data)

        End Sub

        ''' <summary>
        ''' Maps a percentage to a step from 1 to MaxSpeed. The product is a Double assigned to an
        ''' Integer, which rounds half to even: 50% gives 7.5 → 8, 30% gives 4.5 → 4, and 100% gives
        ''' 15. Inputs of 3% or less round to 0 and are raised to 1; larger values are capped at 15.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            'Tries To scale the speed Value Entered as a percentage To the 1 - scale that MICs
            'Use for movement
            Dim Speed As Integer

            Speed = 0.15 * SpeedPercent 'Will give value from 1 - 15

            If Speed < 1 Then
                Speed = 1
            End If


            If Speed > MaxSpeed Then
                Speed = MaxSpeed
            End If

            Return Speed


        End Function

        'Routine To Send The Camera Variables For Manual Control
        Public Sub ManualControl()

            ' Builds the manual frame: message type 0x05 followed by three control bytes rebuilt
            ' from the flags on every call, so each frame states the whole wanted motion rather
            ' than a change. Worked: Left at 100% with nothing else active gives 0x05, 0x70, 0x78
            ' (15 * 8), 2.
            Dim ControlBits As Integer = 0
            'Routine That Sends Data To The Mic To Control A manual Task

            Data = Chr(&H5)

            'Find Byte 1 which contains the tilting commands
            If Universal_Camset.AuxQuickStart.SlowZoomCheck.Checked = False Then
                ' Byte 1 keeps bits 4 to 6 set unless the slow-zoom box is checked. The tilt step
                ' (1 to 15) fits below them, so the sum never reaches 128.
                ControlBits = &H70
            Else
                ControlBits = 0
            End If

            'Add Tilt Speed Value If Tilting
            If TiltOn = True Then
                ControlBits = ControlBits + ScaleSpeed(TiltSpeed)
            End If

            'Add Byte 1 To Data
            Data = Data & Chr(ControlBits)

            'Find control bits II
            ControlBits = 0

            'Find pan related bits
            If PanOn = True Then
                ' The pan step times 8 fills bits 3 to 6 (8 to 120), leaving bits 0 to 2 for iris
                ' and focus-far; the largest possible byte 2 is 120 + 4 + 1 = 125.
                ControlBits = ScaleSpeed(PanSpeed) * 8
            End If

            ' StopIris starts True and StopMic sets it again; only IrisOpen and IrisClose clear it,
            ' so only their frames carry an iris bit.
            If StopIris = False Then
                ' Close adds 2 and open adds 4; CloseIris picks exactly one of them.
                If CloseIris = True Then
                    ControlBits = ControlBits + 2
                Else
                    ControlBits = ControlBits + 4
                End If
            End If

            'Find focus related bits
            If FocusOn = True Then
                ' Focus-far uses bit 0 of byte 2, while focus-near uses bit 6 of byte 3, so a
                ' focus move sets a bit in exactly one of the two bytes.
                If FocusFarBit = True Then
                    ControlBits = ControlBits + 1
                End If
            End If

            'Add Byte2 of control bits To Data
            Data = Data & Chr(ControlBits)

            'Find Byte3 of control bits
            ControlBits = 0

            'Check if focus NEAR is on
            If FocusOn = True AndAlso FocusFarBit = False Then
                ControlBits = ControlBits + 64
            End If

            'Find zoom related bits
            If ZoomOn = True Then
                ' Zoom out adds 16 and zoom in 32; tilt down adds 4 and tilt up 8; pan right adds
                ' 1 and pan left 2. The largest byte 3 is 64 + 32 + 8 + 2 = 106, so every control
                ' byte stays below 128.
                If ZoomOutBit = True Then
                    ControlBits = ControlBits + 16
                Else
                    ControlBits = ControlBits + 32
                End If
            End If

            'Find Tilting direction bits
            If TiltOn = True Then
                If TiltDown = True Then
                    ControlBits = ControlBits + 4
                Else
                    ControlBits = ControlBits + 8
                End If
            End If

            'Find panning direction bits
            If PanOn = True Then
                If PanRight = True Then
                    ControlBits = ControlBits + 1
                Else
                    ControlBits = ControlBits + 2
                End If
            End If

            'Add Byte3 to data
            Data = Data & Chr(ControlBits)

            'Send The Control String
            Send(Data)

        End Sub


        ''' <summary>
        ''' Wraps a body as: length byte, two address bytes, body, checksum. The length byte is the
        ''' body length plus 3 with bit 7 set. The address is the number in the address box minus 1,
        ''' split into its high and low seven bits. The checksum is the sum of every earlier byte
        ''' with bit 7 cleared. Worked for GotoPreset(50) at address 1: 134, 0, 0, 7, 5, 50, then
        ''' (134 + 7 + 5 + 50) And 127 = 196 And 127 = 68.
        ''' </summary>
        Public Sub Send(ByVal Data As String)

            'Routine that prepares the data for transmission The passed datastring is
            'Should contain a byte 0 (message Type) followed by the data and The MIC
            'Will calculate the checksum
            Dim Address As Integer
            Dim Remainder As Integer = 0
            Dim Whole As Integer = 0
            Dim CheckSum As Integer
            Dim I As Integer
            Dim Length As Integer


            'Find Data Length
            Length = Len(Data) + 3 + &H80 '&H80 Indicates Length is >127

            'Find Address
            Address = Val(Camset.CurrentAddress.Text) - 1

            ' Mask 16256 keeps bits 7 to 13, so addresses up to 16383 can be encoded, the same
            ' ceiling ChangeAddress applies. Worked: an address box of 200 gives 199, so Whole =
            ' (199 And 16256) \ 128 = 1 and Remainder = 71.
            If Address < 128 Then
                Remainder = Address
            Else
                Remainder = Address And 127
                Whole = (Address And 16256) \ 128
            End If

            ' Data here is the ByVal parameter, so adding the prefix does not change the
            ' class-level field the caller built.
            Data = Chr(Length) & Chr(Whole) & Chr(Remainder) & Data

            'Calculate CheckSum
            CheckSum = 0

            For I = 1 To Len(Data)
                CheckSum = CheckSum + Asc(Mid(Data, I, 1))
            Next

            'Set MSB to 0
            CheckSum = (CheckSum And &H7F)

            'Add Checksum On
            Data = Data & Chr(CheckSum)

            'Send Message
            Communications.Transmit(Data)

        End Sub

        ''' <summary>
        ''' Same split as GotoPreset, with opcode offset 1 for on and 2 for off. Worked: Aux_Wipe
        ''' (401) gives Remainder 17 and Whole = 384 \ 8 = 48, so on sends 0x07, 49, 17 and off
        ''' sends 0x07, 50, 17. Aux_IR (57) off sends 0x07, 2, 57.
        ''' </summary>
        Public Sub SetAux(ByVal AuxNumber As Integer, ByVal State As Boolean)

            Dim Remainder As Integer = 0
            Dim Whole As Integer = 0

            Data = Chr(&H7)

            If AuxNumber < 128 Then
                Remainder = AuxNumber
            Else
                Remainder = AuxNumber And 127
                Whole = (AuxNumber And 896) \ 8
            End If

            If State = True Then
                Data = Data & Chr(Whole + 1) & Chr(Remainder)
            Else
                Data = Data & Chr(Whole + 2) & Chr(Remainder)
            End If

            Send(Data)

        End Sub

        ''' <summary>
        ''' Sets only the tilt fields and resends the whole frame, so any pan, zoom or focus already
        ''' active keeps going in the same frame.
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
        ''' Clears every On flag and restores StopIris. The frame sent has byte 1 at 0x70 (or 0 with
        ''' slow zoom checked) and bytes 2 and 3 at 0. Speeds and direction flags are kept but
        ''' ignored until an On flag is set again.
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
        ''' Zoom carries no speed; the frame only adds bit 5 (in) or bit 4 (out) of byte 3 on top of
        ''' any other active motion.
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
        ''' Like zoom, focus carries no speed, and near and far land in different bytes of the
        ''' manual frame.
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
        ''' Sends one frame with the iris bit and then calls StopMic at once. The iris command is
        ''' therefore followed straight away by a stop frame, which also halts any pan, tilt, zoom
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
        ''' Auto and manual iris are the same aux number (3) switched on or off, giving 0x07, 1, 3
        ''' or 0x07, 2, 3; focus mode does the same with aux 4.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            SetAux(Aux_Auto_Iris, True)
        End Sub

        Public Sub ManualIris() Implements Control.ManualIris
            SetAux(Aux_Auto_Iris, False)
        End Sub

        Public Sub AutoFocus() Implements Control.AutoFocus
            SetAux(Aux_Auto_Focus, True)
        End Sub

        Public Sub ManualFocus() Implements Control.ManualFocus
            SetAux(Aux_Auto_Focus, False)
        End Sub

        ''' <summary>
        ''' The on/off state comes from the checkbox at the moment of the call, not from a
        ''' parameter.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper
            SetAux(Aux_Wipe, AuxQuickStart.WiperCheck.Checked)
        End Sub

        Public Sub PTZScale() Implements Control.PTZScale
            'Not Available On The Bosch Mic
        End Sub

        Public Sub Washer() Implements Control.Washer
            SetAux(Aux_Wash, AuxQuickStart.WasherCheck.Checked)
        End Sub

        Public Sub IR() Implements Control.IR
            SetAux(Aux_IR, AuxQuickStart.IRCheck.Checked)
        End Sub

        ''' <summary>
        ''' This method switches aux 80 from its checkbox, while DigitalZoomOn and DigitalZoomOff
        ''' below learn function numbers 210 and 209; the two routes send different frames.
        ''' </summary>
        Public Sub DigitalZoom() Implements Control.DigitalZoom
            SetAux(Aux_Digital_Zoom, AuxQuickStart.DZCheck.Checked)
        End Sub

        Public Sub AutoPan() Implements Control.AutoPan
            SetAux(Aux_Auto_Pan, AuxQuickStart.AutoPanCheck.Checked)
        End Sub

        ''' <summary>
        ''' From here on, the on/off settings are pairs of function numbers learned through
        ''' LearnPreset, and none of them waits for a reply. Worked: PanReverseOff learns 195,
        ''' giving body 0x07, 20, 67.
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
        ''' Learns 188 or 189, giving remainders 60 and 61 with opcode byte 20.
        ''' </summary>
        Public Sub ImageFlipOn() Implements Control.ImageFlipOn
            LearnPreset(PICTURE_FLIP_MIRROR_ON_PRESET)
        End Sub

        Public Sub ImageFlipOff() Implements Control.ImageFlipOff
            LearnPreset(PICTURE_FLIP_MIRROR_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Switching wash/wipe learns 219 or 220, which is separate from the 62 that LearnWashPos
        ''' sends.
        ''' </summary>
        Public Sub WashWipeOn() Implements Control.WashWipeOn
            LearnPreset(WASHWIPE_ON_PRESET)
        End Sub

        Public Sub WashWipeOff() Implements Control.WashWipeOff
            LearnPreset(WASHWIPE_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Learns 236 or 237, giving bodies 0x07, 20, 108 and 0x07, 20, 109.
        ''' </summary>
        Public Sub AutoAlarmOn() Implements Control.AutoAlarmOn
            LearnPreset(AUTO_ALARM_ON_PRESET)
        End Sub

        Public Sub AutoAlarmOff() Implements Control.AutoAlarmOff
            LearnPreset(AUTO_ALARM_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Learns 207 or 208, giving remainders 79 and 80.
        ''' </summary>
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

        ''' <summary>
        ''' Learns 217 or 218, giving remainders 89 and 90.
        ''' </summary>
        Public Sub AutoFlipOn() Implements Control.AutoFlipOn
            LearnPreset(AUTOFLIP_ON_PRESET)
        End Sub

        Public Sub AutoFlipOff() Implements Control.AutoFlipOff
            LearnPreset(AUTOFLIP_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Learns 192 or 193, giving remainders 64 and 65.
        ''' </summary>
        Public Sub PhotocellIROn() Implements Control.PhotocellIROn
            LearnPreset(PHOTOCELL_IR_ON_PRESET)
        End Sub

        Public Sub PhotocellIROff() Implements Control.PhotocellIROff
            LearnPreset(PHOTOCELL_IR_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Aux_Cam_Power has the same value as Aux_AutoHome (9), so this frame, 0x07, 1, 9, is the
        ''' one an auto-home aux on would produce. SetupForm disables the camera power radios.
        ''' </summary>
        Public Sub CameraPowerOn() Implements Control.CameraPowerOn
            SetAux(Aux_Cam_Power, True)
        End Sub

        Public Sub CameraPowerOff() Implements Control.CameraPowerOff
            SetAux(Aux_Cam_Power, False)
        End Sub

        ''' <summary>
        ''' Learns 196 or 197, giving remainders 68 and 69.
        ''' </summary>
        Public Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub

        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub

        'Temperature And Humidity


        Public Sub GetTempHumidity() Implements Control.GetTempHumidity

            Dim Count As Byte

            ' Requests items 0 to 5 one at a time with message type 0x22 and waits for an
            ' 11-character reply to each; only the first four characters are decoded.
            ' ResponseLength is set again inside the loop because ReceiveData replaces it after
            ' each reply. A timed-out item leaves its label unchanged and the loop moves on, so a
            ' silent unit costs six full waits.
            ResponseLength = 11
            CommandResponse = True

            For Count = 0 To 5

                ResponseLength = 11
                Data = Chr(&H22) & Chr(Count) & Chr(&H0)
                Send(Data)

                If WaitForResponse(Universal_Camset.Camset.DefaultWait) = True Then 'Data received back

                    Select Case Count
                        Case 0
                            ' Temperatures are the hex value divided by 10, minus 40: "0190" (400)
                            ' shows 0 and "02BC" (700) shows 30. Humidity items skip the offset,
                            ' so "0226" (550) shows 55.
                            TemperatureTimers.CurrentTempLabel.Text = CStr((Val("&H" & Mid(Response, 1, 4)) / 10) - 40)
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = CStr((Val("&H" & Mid(Response, 1, 4)) / 10) - 40)
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = CStr((Val("&H" & Mid(Response, 1, 4)) / 10) - 40)
                        Case 3
                            TemperatureTimers.CurrentHumidityLabel.Text = CStr((Val("&H" & Mid(Response, 1, 4)) / 10))
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = CStr((Val("&H" & Mid(Response, 1, 4)) / 10))
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = CStr((Val("&H" & Mid(Response, 1, 4)) / 10))
                    End Select

                End If

            Next

            ' Cleared after the last item, so later unprompted bytes go to the boot parser again.
            CommandResponse = False

        End Sub


        Public Sub GetTimers() Implements Control.GetTimers

            Dim Count As Byte

            ' Items 7 to 13 use the same 0x22 request as the temperature items. Item 6 is sent by
            ' ClearStatistics and is never read here. Each reply holds a four-character count and
            ' three two-character fields starting at 5, 7 and 9, so character 11 is received but
            ' not decoded.
            ResponseLength = 11
            CommandResponse = True

            For Count = 7 To 13

                ResponseLength = 11
                Data = Chr(&H22) & Chr(Count) & Chr(&H0)
                Send(Data)

                If WaitForResponse(Universal_Camset.Camset.DefaultWait) = True Then 'Data received back

                    Select Case Count
                        Case 7
                            ' The four-character count is split by 7 into the W and D labels, and
                            ' the pairs fill H, M and S, each padded to two digits by "0#".
                            ' Worked: "0064" (100) shows W = 14 and D = 02, and a pair of "0A"
                            ' shows 10.
                            TemperatureTimers.SinceBuiltW.Text = Format(CLng(Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(Val("&H" & Mid(Response, 1, 4)) Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")

                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(CLng(Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                            TemperatureTimers.OnTourD.Text = Format(Val("&H" & Mid(Response, 1, 4)) Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                            TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                            TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")

                        Case 9
                            TemperatureTimers.PanningW.Text = Format(CLng(Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                            TemperatureTimers.PanningD.Text = Format(Val("&H" & Mid(Response, 1, 4)) Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                            TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                            TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")

                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(CLng(Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                            TemperatureTimers.TiltingD.Text = Format(Val("&H" & Mid(Response, 1, 4)) Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                            TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                            TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")

                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(CLng(Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                            TemperatureTimers.StationaryD.Text = Format(Val("&H" & Mid(Response, 1, 4)) Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                            TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                            TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")

                        Case 12
                            TemperatureTimers.WipingW.Text = Format(CLng(Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                            TemperatureTimers.WipingD.Text = Format(Val("&H" & Mid(Response, 1, 4)) Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                            TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                            TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")

                        Case 13
                            TemperatureTimers.IRW.Text = Format(CLng(Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(Val("&H" & Mid(Response, 1, 4)) Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                            TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                            TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")

                    End Select

                End If

            Next

            CommandResponse = False

        End Sub

        Public Sub ClearStatistics() Implements Control.ClearStatistics
            ' Sends item 6 of the 0x22 request without setting CommandResponse or waiting, so any
            ' reply is handled by ReceiveData as unprompted text.
            Data = Chr(&H22) & Chr(&H6) & Chr(&H0)
            Send(Data)
        End Sub

        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
            ''Not Available On The Bosch Mic
        End Sub

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
            ''Not Available On The Bosch Mic
        End Sub

        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            ' AlarmNo 1 to 8 learns 50 to 57; SetupForm enables only the first eight position
            ' controls.
            LearnPreset(MULTI_ALARM_PRESET + (AlarmNo - 1))
        End Sub

        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            ''Not Available On The Bosch Mic
        End Sub

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
            ''Not Available On The Bosch Mic
        End Sub

        'Learns Washwipe        
        Public Sub LearnWashPos() Implements Control.LearnWashPos
            ' Learns 62, body 0x07, 4, 62; this is separate from WashWipeOn, which learns 219.
            LearnPreset(WASHWIPE_PRESET)
        End Sub

        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub

        Public Sub FindEndStops() Implements Control.FindEndStops
            ' FindEndStops learns 98 and ShowBootMessage learns 99, both below 128, so the bodies
            ' are 0x07, 4, 98 and 0x07, 4, 99. ShowBootMessage does not wait; any boot text
            ' arrives through the LF/CR path in ReceiveData.
            LearnPreset(FIND_END_STOPS)
        End Sub

        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
            LearnPreset(SHOW_STARTUP_MESS)
        End Sub

        ''' <summary>
        ''' The relay data goes out unchanged as the third body byte after 0x1D and 1. SetupForm
        ''' disables the relay controls.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            Data = Chr(&H1D) & Chr(&H1) & Chr(RelayData)
            Send(Data)
        End Sub

        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
            ''Not Available On The Bosch Mic
        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            ''Not Available On The Bosch Mic
        End Sub

        'Sets soft stops using the Bosch MIC native command
        Public Sub SSTopLeft() Implements Control.SSTopLeft
            ' Soft limits learn 200 and 201, giving bodies 0x07, 20, 72 and 0x07, 20, 73.
            ' SetupForm enables these buttons.
            LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
        End Sub

        Public Sub SSBottomRight() Implements Control.SSBottomRight
            LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
        End Sub

        Public Sub NDZTopLeft() Implements Control.NDZTopLeft
            ' The non-dwell corners learn 202 and 203 (remainders 74 and 75), but SetupForm
            ' disables their buttons.
            LearnPreset(NONDWELL_TOP_LEFT_PRESET)
        End Sub

        Public Sub NDZBottomRight() Implements Control.NDZBottomRight
            LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET)
        End Sub

#Region "Privacy Masking"

        ''' <summary>
        ''' Every privacy action in this region learns one of the fixed numbers 221 to 235, so each
        ''' frame has opcode byte 20 and a remainder equal to the number minus 128. PrivacyMasksOn
        ''' learns 232 and sends 0x07, 20, 104.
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
            ' Learns 235, the top of the privacy range, giving remainder 107.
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
            ' Learns 224, giving body 0x07, 20, 96.
            LearnPreset(PRIVACY_SAVE_PARAMETER)
        End Sub

        Public Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults
            LearnPreset(PRIVACY_INIT_PARAMETER)
        End Sub
#End Region

        ''' <summary>
        ''' Sends the two caller bytes after message type 0x1C, with no range check and no reply
        ''' wait. SetupForm disables the direct privacy command controls.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            'Sends Raw Byte Data To The Camera For Privacy Functions
            Data = Chr(&H1C) & Chr(Byte1) & Chr(Byte2)
            Send(Data)
        End Sub

        'Captions

        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

            ' Column and line come from the nine location radios and the colour from the seven
            ' colour radios; each stays 0 when no radio matches. Centred captions start at 12 -
            ' Len / 2, rounded half to even, so 5 characters give 9.5 → 10 and 7 give 8.5 → 8.
            ' Right-aligned captions start at 24 - Len, so a 20-character caption starts at column
            ' 4.
            Dim ColourByte As Byte
            Dim Line As Integer
            Dim PreColumn As Integer
            Dim Column As Integer

            'Find Pre Caption Column Location
            If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True Or SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True Or SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Then
                PreColumn = 0
            End If

            If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True Or SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True Or SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Then
                PreColumn = 12 - (Len(Caption) / 2)
            End If

            If SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Or SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Or SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then
                PreColumn = 24 - Len(Caption)
            End If

            'Find caption Line
            If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True Or SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True Or SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Then
                Line = 0
            End If
            If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True Or SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True Or SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Then
                Line = 5
            End If
            If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Or SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Or SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then
                Line = 10
            End If

            'Find Colour Byte
            If SettingsCaptions.CaptionColourWhiteRadio.Checked = True Then ColourByte = &H0
            If SettingsCaptions.CaptionColourYellowRadio.Checked = True Then ColourByte = &H1
            If SettingsCaptions.CaptionColourPurpleRadio.Checked = True Then ColourByte = &H2
            If SettingsCaptions.CaptionColourRedRadio.Checked = True Then ColourByte = &H3
            If SettingsCaptions.CaptionColourCyanRadio.Checked = True Then ColourByte = &H4
            If SettingsCaptions.CaptionColourGreenRadio.Checked = True Then ColourByte = &H5
            If SettingsCaptions.CaptionColourBlueRadio.Checked = True Then ColourByte = &H6


            'Pad Out Caption to correct length of 20
            For Count As Byte = Len(Caption) + 1 To 20
                ' Pads to 20 characters. A caption already 20 characters or longer is sent
                ' unchanged, so the body length follows the caption.
                Caption = Caption & " "
            Next

            ' Worked: "GATE" at top right in white gives 0x1E, 0, 20, 0, then "GATE" followed by
            ' 16 spaces. SetupForm disables the caption controls.
            Data = Chr(&H1E) & Chr(Line) & Chr(PreColumn) & Chr(ColourByte) & Caption
            Send(Data)

        End Sub

        Public Sub ToggleCaptions() Implements Control.ToggleCaptions
            'Not Available on the MIC
        End Sub

        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
            'Not Available on the MIC
        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
            'Not Available on the MIC
        End Sub

        'OSD

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            ' Screen data toggles aux 60, giving 0x07, 1, 60 and 0x07, 2, 60.
            SetAux(Aux_OSD, True)
        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            SetAux(Aux_OSD, False)
        End Sub

        Public Sub DisplayMenu() Implements Control.DisplayMenu
            ' Uses the recall opcode, so the body is 0x07, 5, 85; SelfDiagnosis likewise sends
            ' 0x07, 5, 86.
            GotoPreset(MENU_ON_PRESET)
        End Sub

        'Self Diagnostics
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            GotoPreset(START_UP_TEST_PRESET)
        End Sub

        'Comms Testing
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            'Not Available On The Bosch Mic
        End Sub

        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
            'Not Available On The Bosch Mic
        End Sub

        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
            'Not Available On The Bosch Mic
        End Sub

        Public Sub CancelCommsTest() Implements Control.CancelCommsTest
            'Not Available On The Bosch Mic
        End Sub

        Public Sub DetectMics() Implements Control.DetectMics
            'Not Available On The Bosch Mic
        End Sub

        'Enable matrix alarming
        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
            'Available on the MICs
        End Sub

        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
            'Available on the MICs
        End Sub

        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
            'Available on the MICs
        End Sub

        'Presets And Tours
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

            ' Only tours 1 and 2 send anything: tour 1 uses aux 8 and tour 2 aux 7. Other tour
            ' numbers do nothing and give no message.
            If TourNumber = 1 Then SetAux(Aux_Start_Preset_Tour_1, True)
            If TourNumber = 2 Then SetAux(Aux_Start_Preset_Tour_2, True)
            'No Other Options

        End Sub

        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            ' Pattern play uses aux 50 for pattern 1 and aux 52 for pattern 2.
            If TourNumber = 1 Then SetAux(Aux_Play_Pattern_Tour_1, True)
            If TourNumber = 2 Then SetAux(Aux_Play_Pattern_Tour_2, True)
        End Sub

        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
            'Not Available On The Bosch Mic
        End Sub

        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            ' Start and stop recording switch the same aux number on and off: tour 1 sends 0x07,
            ' 1, 100 to start and 0x07, 2, 100 to stop, and tour 2 uses 101.
            If TourNumber = 1 Then SetAux(Aux_Record_Pattern_Tour_1, True)
            If TourNumber = 2 Then SetAux(Aux_Record_Pattern_Tour_2, True)
        End Sub

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            If TourNumber = 1 Then SetAux(Aux_Record_Pattern_Tour_1, False)
            If TourNumber = 2 Then SetAux(Aux_Record_Pattern_Tour_2, False)
        End Sub

        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            'Not Available On The Bosch Mic
        End Sub

        'Communications

        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

            ' Sends two aux-on frames to the current address, pauses 250 ms, then changes the
            ' address box so that the final aux-1-on frame goes out under the new address.
            ' NewAddress never appears in a frame body; it reaches the wire only through the
            ' address bytes Send takes from the box. The result is False only when the
            ' zero-address prompt is cancelled, and no reply is checked.
            Dim Result As MsgBoxResult
            ChangeAddress = False

            If NewAddress = 0 Then
                Result = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")

                ' Cancelling the prompt returns False before anything is sent.
                If Result = vbCancel Then Exit Function

            End If

            ' An address above 16383, the most that Send's two seven-bit bytes can carry, is
            ' replaced by 1 both here and in the settings box.
            If NewAddress > 16383 Then NewAddress = 1 : MicSettings.NewAddress.Text = 1 : MsgBox("Address value too high, setting to 1", , "Info")
            ' Aux_Address_1 (246) and Aux_Address_2 (292) use the split form, giving 0x07, 17, 118
            ' and 0x07, 33, 36.
            SetAux(Aux_Address_1, True)
            SetAux(Aux_Address_2, True)
            Camset.Delay(250)
            Camset.CurrentAddress.Text = Format(NewAddress, "")
            SetAux(1, True)

            ChangeAddress = True

        End Function

        Public Sub ResetMic() Implements Control.ResetMic
            'Not Available On The Bosch Mic
        End Sub

        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
            'Not Available On The Bosch Mic      
        End Sub

        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

            ' The low four bits hold a protocol code from 1 to 10 chosen by name, or 0 when the
            ' name is unknown. Bits 5 to 7 hold a baud code added as a multiple of 32: 1200 adds
            ' 32, 2400 adds 64, 4800 adds 96, 9600 adds 128, 19200 adds 160, 38400 adds 192, and
            ' any other rate adds 0. The largest sum, 10 + 192, fits in the Byte.
            Dim ProtocolByte As Byte = &H0

            Select Case Protocol
                Case "FV"
                    ProtocolByte = &H1
                Case "Bosch"
                    ProtocolByte = &H2
                Case "Pelco D"
                    ProtocolByte = &H3
                Case "Pelco P"
                    ProtocolByte = &H4
                Case "VCL"
                    ProtocolByte = &H5
                Case "AD"
                    ProtocolByte = &H6
                Case "Kalatel"
                    ProtocolByte = &H7
                Case "Panasonic"
                    ProtocolByte = &H8
                Case "Vicon"
                    ProtocolByte = &H9
                Case "Photoscan"
                    ProtocolByte = &HA
            End Select

            Select Case BaudRate
                Case "1200"
                    ProtocolByte = ProtocolByte + (2 ^ 5)
                Case "2400"
                    ProtocolByte = ProtocolByte + (2 ^ 6)
                Case "4800"
                    ProtocolByte = ProtocolByte + (3 * (2 ^ 5))
                Case "9600"
                    ProtocolByte = ProtocolByte + (2 ^ 7)
                Case "19200"
                    ProtocolByte = ProtocolByte + (5 * (2 ^ 5))
                Case "38400"
                    ProtocolByte = ProtocolByte + (6 * (2 ^ 5))
                Case Else
                    ProtocolByte = ProtocolByte + (0 * (2 ^ 5))
            End Select

            ' Worked: protocol code 3 at 9600 gives 131, which SetAux sends in split form as 0x07,
            ' 17, 3 after the two change frames.
            SetAux(Protocol_Change_1, True)
            SetAux(Protocol_Change_2, True)
            SetAux(ProtocolByte, True)

            ' After 250 ms, the application's own baud and protocol lists switch to the new
            ' values; no reply is checked first.
            Camset.Delay(250)
            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol


        End Sub

        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        End Sub

        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

        End Sub

        'Thermal Commands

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
        ''' Parses a typed body as two-character hex groups separated by any other character, then
        ''' hands the bytes to Send, which adds the length, address and checksum. Worked: "07 05 32"
        ''' becomes 0x07, 0x05, 0x32, the same body as GotoPreset(50). Any group that is not exactly
        ''' two characters long, as with "7 05", two separators in a row or a trailing separator,
        ''' shows a message and sends nothing.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand

            Dim I As Integer
            Dim HexByte As String = Nothing
            Data = Nothing

            For I = 1 To Len(Command)
                ' A character belongs to a group when IsNumeric accepts it or it matches the
                ' pattern [A-F].
                If IsNumeric(Mid(Command, I, 1)) = True Or Mid(Command, I, 1) Like "[A-F]" Then
                    HexByte = HexByte & Mid(Command, I, 1)
                Else
                    If Len(HexByte) <> 2 Then
                        MsgBox("Incorrectly Formated Command", , "Info")
                        Exit Sub
                    Else
                        Data = Data & Chr(Val("&H" & HexByte))
                        HexByte = Nothing
                    End If

                End If

            Next

            ' The last group has no separator after it, so it is checked and converted here, after
            ' the loop.
            If Len(HexByte) <> 2 Then
                MsgBox("Incorrectly Formated Command", , "Info")
                Exit Sub
            Else
                Data = Data & Chr(Val("&H" & HexByte))
                HexByte = Nothing
            End If

            Send(Data)

        End Sub

        Public Sub SetupForm() Implements Control.SetupForm

            ' Camset.EnableListChanges stays False for the whole method and is set back to True at
            ' the end, so the baud list rebuild and selection below happen with that flag off. The
            ' port is set up for 9600 baud, no parity, 8 data bits and 1 stop bit.
            Camset.EnableListChanges = False

            'Set Comm Port Parameters Programatically
            Camset.SetupCommPort(9600, IO.Ports.Parity.None, 8, 1)

            ' The enabled states below decide which methods of this class the UI can reach, and
            ' they do not simply follow which methods send frames. The temperature, timer,
            ' statistics, caption and relay controls are disabled, although GetTempHumidity,
            ' GetTimers, ClearStatistics, SetCaptions and SetAlarmRelays all send frames.
            Camset.ConfigureMicCommsButton.Enabled = True

            'SetupForms
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            ' The non-dwell zone buttons are disabled, although NDZTopLeft and NDZBottomRight
            ' learn 202 and 203.
            SettingsControl.ClearNonDwellButton.Enabled = False
            SettingsControl.NDZBottomRightButton.Enabled = False
            SettingsControl.NDZTopLeftButton.Enabled = False
            ' The tour programming controls are disabled, matching the empty ProgramPresetTour and
            ' InsertPatternPoint. Recording start and stop stay enabled for StartRecordPattern and
            ' StopRecordPattern.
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
            MicSettings.MicBaudRateList.Enabled = True

            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False

            'PTZ Controls
            AuxQuickStart.MenuButton.Enabled = True
            ' The movement buttons reach methods that all build their frames through
            ' ManualControl.
            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True
            AuxQuickStart.OnScreenDataCheck.Enabled = True
            AuxQuickStart.AutoPanCheck.Enabled = True
            AuxQuickStart.DZCheck.Enabled = True
            AuxQuickStart.IRCheck.Enabled = True
            AuxQuickStart.WasherCheck.Enabled = True
            AuxQuickStart.WiperCheck.Enabled = True
            ' Both boxes are disabled, but ManualControl still reads SlowZoomCheck.Checked, so
            ' whatever state it already has decides whether byte 1 carries 0x70.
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
            ' The reset menu item is disabled, matching the empty ResetMic.
            Camset.ResetMICToolStripMenuItem.Enabled = False
            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True
            ' The site controls are hidden, matching the empty ChangeSite.
            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False

            Camset.CamsetBaudRateList.Enabled = True
            ' The baud list is refilled with the six rates that SetMicComms maps to codes, then
            ' 9600 is selected to match the port setup above.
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

            'Auxilary  
            AuxQuickStart.AuxValueText.Enabled = True
            AuxQuickStart.AuxOnButton.Enabled = True
            AuxQuickStart.AuxOffButton.Enabled = True

            ' The lens recalibration controls are disabled, matching the empty RecalibrateNow and
            ' SetLensRecal.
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

            ' The gain and shutter lists are disabled, matching the empty SetupIntGain and
            ' SetupIntShutter.
            SettingsIRLowlight.MaxGainList.Enabled = False
            SettingsIRLowlight.MinShutterList.Enabled = False

            ' The factory-defaults action is disabled, matching the empty LoadFactoryDefaults.
            DefaultLoader.LoadFactoryDefaults.Enabled = False

            'SetupForms
            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True

            'Alarms
            SettingsAlarm.MultiAlarmPos2.Enabled = True
            ' Positions 1 to 8 are enabled and 9 to 12 disabled, which keeps LearnMultiAlarmPos
            ' within 50 to 57.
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

            ' The relay and re-arm controls are disabled, so SetAlarmRelays has no enabled control
            ' feeding it.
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

            'AutoHome
            SettingsControl.AutoHomeOffRadio.Enabled = True
            ' The auto-home mode radios are enabled for the four LearnPreset-based auto-home
            ' methods. The time controls are disabled, matching the empty SetAutoHomeTime.
            SettingsControl.HomeToTourRadio.Enabled = True
            SettingsControl.HomeToPatternRadio.Enabled = True
            SettingsControl.HomeToPresetRadio.Enabled = True
            SettingsControl.SetHomeTimeButton.Enabled = False
            SettingsControl.HomeSecondsText.Enabled = False
            SettingsControl.HomeMinutesText.Enabled = False

            'New Form Controls for 6.18
            DefaultLoader.GetMicSettings.Enabled = False
            DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
            DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
            DefaultLoader.SaveDefaultsButton.Enabled = True
            DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True

            ' The learn-home button is disabled, although LearnHomePosition sends LearnPreset(1).
            SettingsControl.LearnHomePositionButton.Enabled = False

            SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
            SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True

            'Motor Test
            MotorTestMain.MotorTestClearButton.Enabled = False
            ' The motor test controls are disabled, but PotTest still reads
            ' MotorTestSpeedTrackBar.Value and the 6E control-card radio, so their current values
            ' apply whenever PotTest runs.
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

            'Rotation Analyser Form
            RotationAnalyser.TestModeAutoRadio.Checked = True
            ' Auto mode is checked before its radios are disabled, leaving the analyser fixed in
            ' that mode.
            RotationAnalyser.TestModeAutoRadio.Enabled = False
            RotationAnalyser.TestModeManualRadio.Enabled = False
            RotationAnalyser.RotationAnalyserStart.Enabled = False
            RotationAnalyser.RotationAnalyserStop.Enabled = False

            'Caption Form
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

            'Privacy Form
            Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = False
            Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = False

            Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = False
            ' The basic mask actions and the upright and canted configurations are enabled. The
            ' inverted configurations, calibration and raw command controls are disabled, although
            ' PrivacyConfigurationInverted, PrivacyConfigurationInvertedIR and PrivacyCommand send
            ' frames.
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

            ' The Privacy4 controls are disabled; the Privacy4 methods in this class have empty
            ' bodies or return Nothing.
            Privacy4Calibration.Privacy4CalibrationButton.Enabled = False
            SettingsPrivacy.Privacy4EraseAllMasksButton.Enabled = False

            PrivacyDirectCommands.Privacy4ExtendedCommandButton.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte1Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte2Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte3Text.Enabled = False
            PrivacyDirectCommands.Privacy4ExtendedCommandByte4Text.Enabled = False

            'Privacy 4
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

            'Mask Zone Copier
            SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False

            'Comms
            CommsTesting.CancelCommsTestButton.Enabled = False
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = False
            CommsTesting.CommsTestButton.Enabled = False
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = False
            CommsTesting.CommsTestRepsText.Enabled = False

            'Comms Monitor
            DataMonitor.TimeStampCheck.Enabled = True
            DataMonitor.DisplayASCIICheck.Enabled = True
            DataMonitor.CommsTimeCheck.Enabled = True
            DataMonitor.ClearCommsButton.Enabled = True
            DataMonitor.SaveCommsButton.Enabled = True
            DataMonitor.LogCommsCheck.Enabled = True
            DataMonitor.LineBreakAfterCharacterText.Enabled = True
            DataMonitor.LineBreakBeforeCharacterText.Enabled = True

            'Direct Commands
            DirectCommand.SendDirectCommandButton.Enabled = True
            ' Direct command entry is enabled; SendDirectCommand in this class accepts
            ' space-separated hex pairs.
            DirectCommand.DirectCommandtext.Enabled = True

            'Stastics
            TemperatureTimers.ClearStatsButton.Enabled = False

            'Serial Numbers
            SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            ' The serial number controls are disabled, matching the empty SetSerialNumber and
            ' GetSerialNumber.
            SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            SettingsSerialNumber.SerialNoText.Enabled = False

            'EEPROM Copier
            EEPROMCopier.UploadEEPROMButton.Enabled = False
            ' The EEPROM copier is disabled, matching the empty DownloadEEPROM and UploadEEPROM.
            EEPROMCopier.DownloadEEPROMButton.Enabled = False

            ' The timer and temperature labels that GetTimers and GetTempHumidity write to are
            ' disabled, together with their request buttons.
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

            'Aux Remap
            ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = False
            ' The aux remap controls are disabled, matching the empty ReMapAux.
            ReMapPelcoAux.ReMapAuxSetButton.Enabled = False
            ReMapPelcoAux.ReMapAuxFunctionList.Enabled = False
            ReMapPelcoAux.ReMapAuxNumberList.Enabled = False

            'Brushed Motors
            BrushedMotorParams.BrushedParamsStallRadio.Enabled = False
            ' The brushed motor controls are disabled, matching the empty BrushedMotorParameter.
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = False
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = False
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = False
            BrushedMotorParams.BrushedParamsSetButton.Enabled = False
            BrushedMotorParams.BrushedParamsValueText.Enabled = False

            'Thermal
            SettingsThermal.ThermalBrightnessButton.Enabled = False
            ' The thermal controls are disabled; every Thermal method in this class has an empty
            ' body.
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

            ' The set-table controls are disabled; SendSonySetCommand and CallSonySetPreset are
            ' empty and ReadSonySetCommand returns Nothing.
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

            ' Set back only after every list and control above has been configured.
            Camset.EnableListChanges = True

        End Sub

        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub

        'preset Home
        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
            ' The auto-home modes learn 204 (preset), 205 (tour), 215 (pattern) and 206 (off). For
            ' example, 204 gives body 0x07, 20, 76.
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

        'Autohome Time
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
            'Not Available On The Bosch Mic
        End Sub

        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
            'No Re-Mapping possible with this Mic
        End Sub


        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
            'Not Available on the MIC
        End Sub

        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            'Not Available on the MIC
            Return Nothing
        End Function

        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            'Not Available on the MIC
        End Sub

        'Panasonic Menu Controls
        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
            'Not Available on the MIC
        End Sub

        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter
            'Not Available on the MIC
        End Sub

        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
            'Not Available on the MIC
        End Sub

        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
            'Not Available on the MIC
        End Sub

        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
            'Not Available on the MIC
        End Sub

        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
            'Not Available on the MIC
        End Sub


#Region "Privacy4"

        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount

            Return Nothing

        End Function

        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData

            Return Nothing

        End Function

        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData

        End Sub

        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand

        End Sub

        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand

        End Sub

        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks

        End Sub

#End Region 'Privacy4

        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            ' Learns 178 or 179, giving remainders 50 and 51 with opcode byte 20.
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub


        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            ' The privacy configurations learn 182 to 185, but SetupForm enables only the upright
            ' and canted radios.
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
            ' Learns 180 or 181, giving remainders 52 and 53.
            LearnPreset(E_FLIP_ON_PRESET)
        End Sub

        Public Sub EFlipOff() Implements Control.EFlipOff
            LearnPreset(E_FLIP_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Passes any aux number straight to SetAux: 0 to 127 go out whole, larger numbers use the
        ''' split form, and bits above bit 9 are not carried. SetupForm enables the aux value box
        ''' and its on and off buttons.
        ''' </summary>
        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand
            SetAux(Aux, AuxState)
        End Sub

        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

        End Sub

        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub

    End Class


End Module
