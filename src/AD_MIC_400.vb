' Implements the Control interface for one kind of pan, tilt and zoom unit on a serial link,
' turning requests from the application's forms into short binary frames. Each command method
' builds a frame body in the shared Data field and passes it to Send, which puts the address from
' Camset.CurrentAddress in front, appends a checksum and hands the result to
' Communications.Transmit. Many settings are not separate commands but learn-preset or goto-preset
' frames that carry reserved preset numbers, most of them above the 39 user presets. Replies
' arrive one byte at a time through ReceiveData. While WaitForResponse has DataResponse set,
' ReceiveData just collects bytes in Response for the caller to parse by position; otherwise it
' frames boot text and length-prefixed replies itself. Results are written straight into form
' controls, and SetupForm chooses which of those controls are enabled for this unit.
Option Strict Off
Option Explicit On
Module AD_MIC_400_Module
    'This is the Class Module AD_MIC_400 it is used to hold all the subroutines that form the AD_MIC_400 Module

    'All variables local to this module are defined here

    Public Class AD_MIC_400
        Implements Control

        ''' <summary>
        ''' Body of the most recent outgoing command, without address or checksum. Command methods
        ''' overwrite it just before calling Send. Send's own parameter has the same name and hides
        ''' this field, so the address and checksum that Send adds never end up here.
        ''' </summary>
        Private Data As String          'Stored data
        Private HexSpeed As String      'Used in conversion of structured command
        Private FocusFarBit As Boolean  'Stored Auxiliary data
        Private ZoomOn As Boolean       'Stored Auxiliary data
        Private ZoomOutBit As Boolean   'Stored Auxiliary data
        Private TiltOn As Boolean       'Stored Auxiliary data
        Private TiltDown As Boolean     'Stored Auxiliary data
        Private PanOn As Boolean        'Stored Auxiliary data
        Private PanRight As Boolean     'Stored Auxiliary data
        Private CloseIris As Boolean    'Stored Auxiliary data
        Private StopIris As Boolean     'Stored Auxiliary data
        Private FocusOn As Boolean      'Stored Auxiliary data
        ''' <summary>
        ''' Receive buffer shared by ReceiveData and WaitForResponse. WaitForResponse clears it and
        ''' ReceiveData appends to it, with each received byte stored as one character. After
        ''' WaitForResponse returns True, callers such as PotTest, GetTempHumidity and
        ''' GetSerialNumber read fields from it by character position.
        ''' </summary>
        Private Response As String      'The response received from RS232 sub
        ''' <summary>
        ''' Last byte that ReceiveData framed outside WaitForResponse. A value of 10 here makes the
        ''' next byte the start of a new message. In a reply, at the fifth byte, it supplies the
        ''' first of the two length characters.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Holds MessageTypeNothing, MessageTypeBoot or MessageTypeReply. ReceiveData chooses boot
        ''' or reply from the byte that follows a 10, and every 10 resets it to nothing.
        ''' </summary>
        Private MessageType As Byte
        ''' <summary>
        ''' Bytes counted so far in the current boot or reply message. For a reply the count
        ''' includes the leading 10, so it starts at 2 once the second byte is seen.
        ''' </summary>
        Private ReceiveCount As Integer
        ''' <summary>
        ''' Total reply length in bytes, read at the fifth byte as two hex characters. Until then it
        ''' keeps the value from the previous reply.
        ''' </summary>
        Private ResponseLength As Integer
        ''' <summary>
        ''' Set True by ReceiveData when ReceiveCount reaches ResponseLength, and cleared at the
        ''' next byte 10.
        ''' </summary>
        Private ResponseSaved As Boolean
        ''' <summary>
        ''' Chooses what the next PotTest call does. 0 polls the live readings, and 1 to 9 each run
        ''' one action and then reset it to 0. It is written through SetPotTestControl.
        ''' </summary>
        Private PotTestControl As Integer
        Private CommsDirection As Byte = 2
        Private StartCommsSelection As Integer
        ''' <summary>
        ''' Set by CancelCommsTest and checked on every pass of the TestMicComms and DetectMics
        ''' loops. Both loops clear it before they start, so a cancel stops only the run in
        ''' progress.
        ''' </summary>
        Private TestCancelled As Boolean
        Private XPos As Integer
        ''' <summary>
        ''' True only while WaitForResponse is running. During that time ReceiveData skips all of
        ''' its framing and appends every byte to Response.
        ''' </summary>
        Private DataResponse As Boolean

        ''' <summary>
        ''' Highest user preset, returned by MaxPreset. Most preset constants below are above it and
        ''' are sent through LearnPreset or GotoPreset as setting commands. The lower ones are
        ''' preset 1 (LearnHomePosition), 4 (LearnWashPos), 5 (LearnAlarmPos) and 28 to 35
        ''' (LearnMultiAlarmPos), which are learned as positions.
        ''' </summary>
        Const MaxPresetNo As Integer = 39
        ''' <summary>
        ''' Values that ReceiveData stores in MessageType while it classifies incoming bytes.
        ''' </summary>
        Const MessageTypeNothing As Integer = 0
        Const MessageTypeBoot As Integer = 1
        Const MessageTypeReply As Integer = 2

        ''' <summary>
        ''' Upper limit for ScaleSpeed's result. ReceiveData also uses it as the top of the byte
        ''' range it keeps in boot text.
        ''' </summary>
        Const MaxSpeed As Integer = 127             'Maximum value for pan and tilt speed


        Const HOME_POSITION = 1
        Const WASHWIPE_PRESET As Integer = 4
        Const AUTO_ALARM_GOTO_PRESET As Integer = 5
        Const MULTI_ALARM_PRESET As Integer = 28

        Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 40
        Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 41
        Const TILT_REVERSE_ON_PRESET As Integer = 42
        Const TILT_REVERSE_OFF_PRESET As Integer = 43
        Const PROPORTIONAL_PTZ_ON As Integer = 44
        Const PROPORTIONAL_PTZ_OFF As Integer = 45
        Const AUTO_ALARM_ON_PRESET As Integer = 46
        Const AUTO_ALARM_OFF_PRESET As Integer = 47
        Const AUTO_LOWLIGHT_ON_PRESET As Integer = 48
        Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 49
        Const CAMERA_RECALIBRATE_PRESET As Integer = 50
        Const RESET_PRESETS_PRESET As Integer = 51
        Const FIND_END_STOPS As Integer = 52
        Const IR_ILLUMINATION_ON_PRESET As Integer = 53
        Const IR_ILLUMINATION_OFF_PRESET As Integer = 54
        Const AUTO_IR_ON_PRESET As Integer = 56
        Const AUTO_IR_OFF_PRESET As Integer = 57
        Const INTERMITANT_WIPE_ON_PRESET As Integer = 58
        Const INTERMITANT_WIPE_OFF_PRESET As Integer = 59
        Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 60
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 61
        Const NONDWELL_TOP_LEFT_PRESET As Integer = 62
        Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 63
        Const AUTOHOME_PRESET1_PRESET As Integer = 64
        Const AUTOHOME_SEQUENCE_PRESET As Integer = 65
        Const AUTOHOME_OFF_PRESET As Integer = 66
        Const MULTI_ALARM_ON_PRESET As Integer = 67
        Const MULTI_ALARM_OFF_PRESET As Integer = 68
        Const DIGITAL_ZOOM_DISABLE As Integer = 69
        Const DIGITAL_ZOOM_ENABLE As Integer = 70
        Const SET_TOUR1_PRESET As Integer = 71
        Const SET_TOUR6_PRESET As Integer = 76
        Const AUTOFLIP_ON_PRESET As Integer = 77
        Const AUTOFLIP_OFF_PRESET As Integer = 78
        Const WASHWIPE_ON_PRESET As Integer = 79
        Const WASHWIPE_OFF_PRESET As Integer = 80
        ''' <summary>
        ''' The privacy constants that follow all lie inside 81 to 95. Each is sent as a
        ''' learn-preset number by the Privacy methods further down.
        ''' </summary>
        Const PRIVACY_PRESET_START As Integer = 81
        Const PRIVACY_PRESET_END As Integer = 95
        Const PRIVACY_SET_WHOLE As Integer = 95
        Const PRIVACY_CLEAR_WHOLE As Integer = 94
        Const PRIVACY_UNCOVER_ALL As Integer = 93
        Const PRIVACY_REPLACE_ALL As Integer = 92
        Const PRIVACY_SHOW_STYLE As Integer = 91
        Const PRIVACY_HIDE_STYLE As Integer = 90
        Const PRIVACY_SET_STYLE As Integer = 89
        Const PRIVACY_SET_CENTRAL As Integer = 88
        Const PRIVACY_CLEAR_CENTRAL As Integer = 87
        Const PRIVACY_SHOW_CURSOR As Integer = 86
        Const PRIVACY_HIDE_CURSOR As Integer = 85
        Const PRIVACY_SAVE_PARAMETER As Integer = 84
        Const PRIVACY_LOAD_PARAMETER As Integer = 83
        Const PRIVACY_INIT_PARAMETER As Integer = 82
        Const PRIVACY_SET_CURSOR As Integer = 81
        Const PAN_REVERSE_ON_PRESET As Integer = 96
        Const PAN_REVERSE_OFF_PRESET As Integer = 97
        Const PHOTOCELL_IR_ON_PRESET As Integer = 98
        Const PHOTOCELL_IR_OFF_PRESET As Integer = 99
        Const AUTOLENS_PT_ON_PRESET As Integer = 101
        Const AUTOLENS_PT_OFF_PRESET As Integer = 102
        ''' <summary>
        ''' 240 is the first byte of the shutter, gain, relay and privacy frames. It is also the
        ''' base of the goto-preset numbers 240 to 250 reached through CallSonySetPreset.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Const CAMERA_COMMAND_PRESET10 As Integer = 250
        ''' <summary>
        ''' 74 lies inside the tour range 71 to 76. Tours are selected with LearnPreset, but this
        ''' value is sent with GotoPreset by OnScreenDataOn and OnScreenDataOff.
        ''' </summary>
        Const OSD_TOGGLE As Integer = 74


        ''' <summary>
        ''' Two groups of single-bit masks. Each group uses 1, 2, 4 and so on up to 128, one mask
        ''' per bit of a byte, so the same value means different settings depending on the group.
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

        ''' <summary>
        ''' A separate one-bit mask that starts a third group at value 1.
        ''' </summary>
        Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1

        Private PanSpeed As Integer
        Private TiltSpeed As Integer
        ''' <summary>
        ''' Returns a default MICPosition without sending anything to the unit.
        ''' </summary>
        Public Function GetPosition() As MICPosition Implements Control.GetPosition
            Dim TempPosition As MICPosition
            Return TempPosition
        End Function
        ''' <summary>
        ''' Empty body: a call through Control sends nothing for this unit.
        ''' </summary>
        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub
        ''' <summary>
        ''' Learns preset 1 as home. PotTest cases 6 and 8 use the same preset number, so a motor
        ''' test that learns preset 1 also replaces the home position.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(1)
        End Sub
        ''' <summary>
        ''' Runs one step of the motor test per call, with PotTestControl choosing the step. Value 0
        ''' polls the unit once and updates the readings, totals, labels, log and graph. Values 1 to
        ''' 9 perform a single move, stop or preset action and reset PotTestControl to 0. A caller
        ''' that keeps invoking PotTest therefore returns to polling after each action requested
        ''' through SetPotTestControl.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest

            Select Case PotTestControl
                Case 0
                    'This deals with the basic pot test commands

                    Data = Chr(&HF1)
                    ' Query F1 expects at least 39 bytes within 500 ms. If fewer arrive, nothing
                    ' is updated for this call.
                    Send(Data)
                    If WaitForResponse(500, 39) Then
                        ' The reply is read as ASCII hex text, one four-character field per
                        ' reading, at 1-based positions: pan speed 7, pan PWM 11, pan position 15,
                        ' tilt speed 23, tilt PWM 27, tilt position 31, supply 35. For example
                        ' Val("&H" & "01F4") gives 500. Val stops at the first non-hex character,
                        ' so a garbled field yields a smaller number or 0.
                        Dim CurrentPos As Integer = Val("&H" & Mid(Response, 15, 4))
                        Dim CurrentSpeed As Integer
                        Dim CurrentPanPWM As Integer
                        Dim CurrentTiltPWM As Integer
                        Dim CurrentTiltSpeed As Integer
                        Dim CurrentPSU As Integer
                        Dim CurrentTiltPos As Integer
                        Dim PSULevel As Single


                        CurrentTiltPos = Val("&H" & Mid(Response, 31, 4))
                        CurrentPanPWM = Val("&H" & Mid(Response, 11, 4))
                        CurrentTiltPWM = Val("&H" & Mid(Response, 27, 4))
                        CurrentSpeed = Val("&H" & Mid(Response, 7, 4))
                        CurrentTiltSpeed = Val("&H" & Mid(Response, 23, 4))
                        CurrentPSU = Val("&H" & Mid(Response, 35, 4))

                        ' Supply scaling depends on the control card chosen in MotorTestSettings.
                        ' A raw value of &H0258 = 600 gives 600 × 2 / 100 = 12.00 V with the 6E
                        ' radio, otherwise 600 × 0.04981 = 29.886, shown as "29.89 V".
                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
                            PSULevel = CurrentPSU * 2 / 100
                        Else
                            PSULevel = CurrentPSU * 0.04981
                        End If

                        ' Minimum and maximum PWM are kept in Camset, so they accumulate across
                        ' every poll of the test rather than per call. Their starting values come
                        ' from whatever last set those Camset fields.
                        If CurrentPanPWM < Camset.MinPanPWM Then Camset.MinPanPWM = CurrentPanPWM
                        If CurrentPanPWM > Camset.MaxPanPWM Then Camset.MaxPanPWM = CurrentPanPWM

                        If CurrentTiltPWM < Camset.MinTiltPWM Then Camset.MinTiltPWM = CurrentTiltPWM
                        If CurrentTiltPWM > Camset.MaxTiltPWM Then Camset.MaxTiltPWM = CurrentTiltPWM

                        ' Both counters advance once per good reply. PWMCount is incremented
                        ' before the division, so it is at least 1 when the averages are computed.
                        ' For example, pan PWM readings of 100, 120 and 110 give 330 / 3 = 110.
                        Camset.PotTestReading += 1
                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += CurrentPanPWM
                        Camset.TiltPWMTotal += CurrentTiltPWM
                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount

                        ' Format with an empty format string gives the plain number text.
                        MotorTestMain.PanPosLabel.Text = Format(CurrentPos, "")
                        MotorTestMain.PanPWMLabel.Text = Format(CurrentPanPWM, "")
                        MotorTestMain.PanSpeedLabel.Text = Format(CurrentSpeed, "")

                        MotorTestMain.TiltPosLabel.Text = Format(CurrentTiltPos, "")
                        MotorTestMain.TiltPWMLabel.Text = Format(CurrentTiltPWM, "")
                        MotorTestMain.TiltSpeedLabel.Text = Format(CurrentTiltSpeed, "")

                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")
                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")

                        MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") & " V"

                        ' The log gets PWMCount as its sequence number and the graph gets
                        ' PotTestReading as its x value. Both counters grow together here.
                        MotorTestMain.WritePotTestToXML(Camset.PWMCount, CurrentPos, CurrentPanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, CurrentTiltPos, CurrentTiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                        MotorTestMain.PlotGraph(Camset.PotTestReading, CurrentPos, CurrentPanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, CurrentTiltPos, CurrentTiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                    Else
                        ' On a short or late reply the partial bytes are dropped so they cannot be
                        ' parsed later.
                        Response = ""
                    End If

                ' Direction steps use the motor-test speed track bar value as a percentage, which
                ' ScaleSpeed in Up, Down, Left and Right converts to 1 to 127.
                Case 1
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


                ' Stop step: StopMic sends its frames without waiting.
                Case 5
                    StopMic()
                    ' Gives the unit up to 500 ms to return six bytes before polling resumes on
                    ' the next call.
                    If WaitForResponse(500, 6) Then
                        Data = Chr(0)
                    End If

                    PotTestControl = 0

                ' Motor-test positions are user presets 1 and 2: steps 6 and 7 learn them, and
                ' steps 8 and 9 go to them.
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
        ''' Called once per received byte. Every byte is first passed to Communications.Receive.
        ''' Outside WaitForResponse, bytes are framed into messages that begin after a byte 10. If
        ''' the next byte is 13, the message is boot text, collected until the next 10 and shown in
        ''' Camset.BootMessage. Any other byte starts a reply, whose fifth byte completes a
        ''' two-hex-character length. Once that many bytes have arrived, the reply is shown in hex
        ''' on Camset.ReceiveStatusLabel.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim i As Integer = 0
            Dim StartPos As Integer
            Dim IDNumber As String = ""
            Dim FrameFlag As Boolean
            Dim TempResponse As String


            ' Runs before the mode test, so bytes collected for WaitForResponse are passed on as
            ' well.
            Communications.Receive(CharToHex(Receive))

            ' While WaitForResponse is waiting, framing is skipped entirely. PreviousByte and
            ' MessageType are left as they were, so framing resumes from its old state afterwards.
            If DataResponse = True Then
                Response = Response & Chr(Receive)
                Exit Sub
            End If

            ' A byte 10 ends any message. Boot text is processed and then all framing state is
            ' reset, so a reply that contains a byte 10 is also cut off at that point.
            If Receive = 10 Then
                If MessageType = 1 Then

                    ' Takes up to three digit characters at StartPos + 6 to + 8, just after "ID
                    ' is:". For example, with "ID is:42x" the digits 4 and 2 are kept and x fails
                    ' the [0-9] test, giving address text "42". Non-digits are skipped rather than
                    ' ending the scan.
                    StartPos = InStr(Response, "ID is:")
                    If StartPos > 0 Then
                        For i = 1 To 3
                            FrameFlag = Mid(Response, StartPos + 5 + i, 1) Like "[0-9]"
                            If FrameFlag = True Then
                                IDNumber = IDNumber & Mid(Response, StartPos + 5 + i, 1)
                            End If
                        Next i

                        ' Clearing the box first means that, once an ID line is found, the box
                        ' holds only that line and the lines that follow it. The ID is also
                        ' written into CurrentAddress, so later calls to Send use the address from
                        ' the boot text.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = IDNumber
                    End If
                    ' Runs for every boot line, whether or not it contains an ID. The CR and LF
                    ' are added back because Response never keeps control characters.
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & Chr(13) & Chr(10)

                End If
                ' After this reset the 10 falls through, and only PreviousByte is updated below,
                ' which sets up the classification of the next byte.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If

            'Test to see if the incoming message is a boot message
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then
                ' The byte after a 10 chooses the message type. A 13 starts boot text and is not
                ' stored. Any other byte starts a reply that keeps the leading 10, so a reply's
                ' Response begins with Chr(10) and ReceiveCount starts at 2.
                If Receive = 13 Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                    Exit Sub
                Else
                    ' ReceiveCount 2 here lines up the length bytes as the fourth and fifth bytes
                    ' of the reply, counting the 10.
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) + Chr(Receive)
                    ReceiveCount = 2
                    Exit Sub
                End If
            End If

            ' Boot text keeps only bytes from 32 to 127 but counts every byte.
            If MessageType = MessageTypeBoot Then
                If Receive >= 32 And Receive <= MaxSpeed Then       'Ignore control codes and 8th bit set
                    Response = Response & Chr(Receive)
                End If
                ' Bytes arriving while MessageType is nothing and PreviousByte is not 10 match no
                ' branch. They are dropped, and only PreviousByte records them.
                ReceiveCount += 1
            End If

            ' Reply bytes are stored unfiltered.
            If MessageType = MessageTypeReply Then
                Response = Response & Chr(Receive)
                ReceiveCount += 1

                ' The fourth and fifth bytes form the total length as hex text. For example, bytes
                ' 10, x, y, "0", "C" give &H0C = 12, so the reply is complete at its twelfth byte,
                ' including the leading 10.
                If ReceiveCount = 5 Then
                    ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                End If

                ' Reaching the length does not end the message: MessageType stays Reply until the
                ' next 10, so extra bytes keep being appended.
                If ReceiveCount = ResponseLength Then
                    ResponseSaved = True

                    ' The status label is rebuilt from scratch on each completed reply, listing
                    ' every byte as hex followed by a comma.
                    Camset.ReceiveStatusLabel.Text = "Receive :: "

                    For i = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Microsoft.VisualBasic.Asc(Mid(Response, i, 1))) + ","

                    Next i
                End If

            End If

            ' Updated last so that every test above sees the byte before this one.
            PreviousByte = Receive

        End Sub

        ''' <summary>
        ''' Checks a frame whose last character is a checksum. All earlier characters are XORed
        ''' together, then XORed with &amp;H80, and the result must equal the last character. For
        ''' example, bytes &amp;H01 and &amp;HC7 give &amp;HC6, XOR &amp;H80 gives &amp;H46, so the
        ''' frame is valid only if it ends in &amp;H46.
        ''' </summary>
        Public Function CheckCS(ByVal Command As String) As Boolean
            Dim CommandCS As Byte
            Dim LoopCounter As Byte

            ' CommandCS starts at 0 as a Byte default, so the first XOR just copies the first
            ' character.
            For LoopCounter = 1 To Len(Command) - 1
                CommandCS = CommandCS Xor Microsoft.VisualBasic.Asc(Mid(Command, LoopCounter, 1))
            Next LoopCounter

            CommandCS = CommandCS Xor &H80


            ' Returns False for any mismatch. Nothing is changed or reported.
            If CommandCS = Microsoft.VisualBasic.Asc(Mid(Command, Len(Command), 1)) Then
                Return True
            End If
            Return False
        End Function
        ''' <summary>
        ''' Waits up to WaitmS milliseconds for at least NumberOfBytes bytes, then reports whether
        ''' that many arrived. While it runs, DataResponse makes ReceiveData append every raw byte
        ''' to Response. Callers then parse Response by position.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
            Dim i As Integer
            Dim Start As Double

            ' Must be set before Response is cleared, so that no byte arriving in between is
            ' framed as a boot or reply message instead of being collected.
            DataResponse = True

            ' Clearing here discards anything left from earlier traffic, so the count below covers
            ' only bytes received during this wait.
            Response = ""

            ' Timer is seconds since midnight, so the elapsed-time test works in seconds.
            Start = Microsoft.VisualBasic.Timer

            ' Adding 86400 and taking Mod 86400 keeps the elapsed time right across midnight. For
            ' example, starting at 86399.8 and reading 0.1 gives (0.1 − 86399.8 + 86400) Mod 86400
            ' = 0.3 s. DoEvents lets other handlers run while waiting, including a cancel button.
            Do While Len(Response) < NumberOfBytes And ((Microsoft.VisualBasic.Timer - Start + 86400) Mod 86400) < WaitmS / 1000
                System.Windows.Forms.Application.DoEvents()
            Loop

            ' Success needs at least the requested count. Extra bytes stay in Response for the
            ' caller.
            If Len(Response) >= NumberOfBytes Then

                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For i = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Microsoft.VisualBasic.Asc(Mid(Response, i, 1))) + ","
                Next i

                ' Sets the function result through its name instead of Return, so execution
                ' continues to the line that clears DataResponse.
                WaitForResponse = True
            Else
                WaitForResponse = False

            End If

            ' Cleared on both outcomes, so ReceiveData returns to framing messages after every
            ' wait.
            DataResponse = False

        End Function
        ''' <summary>
        ''' Takes effect on the next PotTest call, not immediately.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub
        ''' <summary>
        ''' Reports the user preset limit of 39 held in MaxPresetNo.
        ''' </summary>
        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            Return MaxPresetNo
        End Function
        ''' <summary>
        ''' Goto-preset frame is C7 02 n. For preset 3 with address 1, Send transmits 01 C7 02 03
        ''' plus checksum.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            'begin sending data to com1 port
            Data = Chr(&HC7) + Chr(2) + Chr(Preset)  'OEM C7 Function setting "goto preset" Preset

            ' Waits for a single byte. The result is ignored, so a missing reply still lets the
            ' caller continue.
            Send(Data)
            ' Camset.DefaultWait is passed as milliseconds to WaitForResponse.
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        ''' <summary>
        ''' Learn-preset frame is C7 01 n. Besides storing user positions, most settings methods in
        ''' this class are plain calls to this method with a reserved preset number.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            'begin sending data to com1 port
            Data = Chr(&HC7) + Chr(1) + Chr(Preset)  'OEM C7 Function setting "learn preset" Preset

            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        ''' <summary>
        ''' Sends one byte that holds all three auxiliary outputs at once. Wiper, Washer and IR each
        ''' call this method, so any of them sends the current state of all three check boxes.
        ''' </summary>
        Public Sub SendAuxCommand()

            Dim AuxData As Byte

            ' Base &HE0 with the low three bits set by the check boxes. For example, wiper and IR
            ' checked give E0 + 1 + 4 = &HE5, and nothing checked gives &HE0.
            AuxData = &HE0
            If AuxQuickStart.WiperCheck.Checked = True Then
                AuxData += &H1
            End If
            If AuxQuickStart.WasherCheck.Checked = True Then
                AuxData += &H2
            End If
            If AuxQuickStart.IRCheck.Checked = True Then
                AuxData += &H4
            End If
            Data = Chr(AuxData)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)


        End Sub


        ''' <summary>
        ''' Maps a 0 to 100 percent speed to 1 to 127.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            Dim NewSpeed As Integer
            ' Multiplies by 1.27 and rounds to the nearest Integer, with .5 going to the even
            ' value. For example, 50 % gives 63.5, which rounds to 64, and 100 % gives 127.
            NewSpeed = 1.27 * SpeedPercent
            ' Zero or negative input gives 1, so a move command never carries speed 0.
            If NewSpeed < 1 Then NewSpeed = 1
            If NewSpeed > MaxSpeed Then NewSpeed = MaxSpeed

            Return (NewSpeed)

        End Function
        ''' <summary>
        ''' Frames and transmits one command: the address byte is put in front, and a checksum byte
        ''' is appended that makes all bytes sum to a multiple of 256.
        ''' </summary>
        Public Sub Send(ByVal Data As String)
            'This routine encodes the data packet with the ADD and CS bytes
            Dim CS As Integer
            Dim i As Integer

            ' Address comes from the text of Camset.CurrentAddress on every call. DetectMics and a
            ' boot ID line both change that text, which redirects every later frame. Val of
            ' non-numeric text gives 0.
            Data = Chr(Val(Camset.CurrentAddress.Text)) + Data

            ' Sums the address and every body byte.
            CS = 0
            For i = 1 To Len(Data)
                CS = CS + Microsoft.VisualBasic.Asc(Mid(Data, i, 1))
            Next i
            ' For example, address 1 with body C7 02 05: the sum is 1 + 199 + 2 + 5 = 207, and 256
            ' − 207 = 49 = &H31, so the total is 256. When the sum is already a multiple of 256
            ' this would give 256, which the next step turns into 0.
            CS = 256 - (CS Mod 256)

            'Edited check sum algorithm as check sum derived incorrectly where CS value was exactly 256
            If CS = 256 Then CS = 0

            ' The parameter named Data is being changed here, not the class field.
            Data = Data + Chr(CS)
            Communications.Transmit(Data)

        End Sub

        ''' <summary>
        ''' Up, Down, Left and Right all send C0, then a direction byte (84, 85, 81 or 82), then a
        ''' speed from ScaleSpeed. Each then waits for one byte.
        ''' </summary>
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up

            Data = Chr(&HC0) + Chr(&H84) + Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        Public Sub Down(ByVal Speed As Integer) Implements Control.Down
            Data = Chr(&HC0) + Chr(&H85) + Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        Public Sub Left(ByVal Speed As Integer) Implements Control.Left
            Data = Chr(&HC0) + Chr(&H81) + Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        Public Sub Right(ByVal Speed As Integer) Implements Control.Right
            Data = Chr(&HC0) + Chr(&H82) + Chr(ScaleSpeed(Speed))
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        ''' <summary>
        ''' Sends several separate one-byte frames, five or six depending on the focus mode, each
        ''' with its own address and checksum. It waits for none of their replies, so a caller that
        ''' needs them must wait afterwards, as PotTest case 5 does.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic


            Data = Chr(&H83)
            Send(Data)

            Data = Chr(&H86)
            Send(Data)

            Data = Chr(&H93)
            Send(Data)

            Data = Chr(&H8C)
            Send(Data)

            ' The &H89 frame is added only while ManualFocusRadio is checked. FocusNear and
            ' FocusFar check that radio, so a stop after manual focusing includes it.
            If AuxQuickStart.ManualFocusRadio.Checked = True Then
                Data = Chr(&H89)
                Send(Data)
            End If

            Data = Chr(&H92)
            Send(Data)

        End Sub

        ''' <summary>
        ''' Zoom in and zoom out are single-byte frames, 8A and 8B, each followed by a one-byte
        ''' wait.
        ''' </summary>
        Public Sub ZoomIn() Implements Control.ZoomIn

            Data = Chr(&H8A)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        Public Sub ZoomOut() Implements Control.ZoomOut

            Data = Chr(&H8B)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)


        End Sub

        ''' <summary>
        ''' Checking ManualFocusRadio here is what makes the next StopMic include the focus frame.
        ''' </summary>
        Public Sub FocusNear() Implements Control.FocusNear
            AuxQuickStart.ManualFocusRadio.Checked = True
            Data = Chr(&H87)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        ''' <summary>
        ''' Same pattern as FocusNear with byte 88.
        ''' </summary>
        Public Sub FocusFar() Implements Control.FocusFar
            AuxQuickStart.ManualFocusRadio.Checked = True

            Data = Chr(&H88)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        ''' <summary>
        ''' Iris moves are timed locally: after the open frame it pauses through Camset.Delay with
        ''' the value 50, then StopMic sends the stop frames.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            AuxQuickStart.ManualIrisRadio.Checked = True
            Data = Chr(&H90)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
            Camset.Delay(CAMERA_RECALIBRATE_PRESET)
            StopMic()

        End Sub
        ''' <summary>
        ''' Same sequence as IrisOpen with byte 91.
        ''' </summary>
        Public Sub IrisClose() Implements Control.IrisClose
            AuxQuickStart.ManualIrisRadio.Checked = True
            Data = Chr(&H91)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)
            Camset.Delay(CAMERA_RECALIBRATE_PRESET)
            StopMic()

        End Sub

        ''' <summary>
        ''' Sends CC 08, the same two bytes that AutoFocus sends.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            Data = Chr(&HCC) & Chr(&H8)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        Public Sub ManualIris() Implements Control.ManualIris
            '********** AD_MIC_400 Does not support manual iris function - Included to support SiteSet command

        End Sub

        ''' <summary>
        ''' Identical frame to AutoIris, CC 08.
        ''' </summary>
        Public Sub AutoFocus() Implements Control.AutoFocus
            Data = Chr(&HCC) & Chr(&H8)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)

        End Sub

        Public Sub ManualFocus() Implements Control.ManualFocus

            '********** AD_MIC_400 Does not support manual focus function - Included to support SiteSet command


        End Sub



        ''' <summary>
        ''' Wiper, Washer and IR all call SendAuxCommand, which reads every aux check box.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper
            SendAuxCommand()

        End Sub

        ''' <summary>
        ''' The PTZScale check box chooses learn preset 44 or 45. Nothing is read back to confirm
        ''' the change.
        ''' </summary>
        Public Sub PTZScale() Implements Control.PTZScale
            If AuxQuickStart.PTZScaleCheck.Checked = True Then
                LearnPreset(PROPORTIONAL_PTZ_ON)
            Else
                LearnPreset(PROPORTIONAL_PTZ_OFF)
            End If
        End Sub

        Public Sub Washer() Implements Control.Washer

            SendAuxCommand()

        End Sub

        Public Sub IR() Implements Control.IR
            SendAuxCommand()


        End Sub

        Public Sub DigitalZoom() Implements Control.DigitalZoom
            '********** AD_MIC_400 does not support digital zoom. Included to support SiteSet command

        End Sub

        Public Sub AutoPan() Implements Control.AutoPan

            '********** AD_MIC_400 does not support auto pan. Included to support SiteSet command

        End Sub

        ''' <summary>
        ''' This on/off setting and those that follow are each a single LearnPreset call with a
        ''' reserved number from the constant table, so the unit receives C7 01 followed by that
        ''' number.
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


        Public Sub CameraPowerOn() Implements Control.CameraPowerOn
            'begin sending data to com1 port
            Data = "r8101040002FF"           'OEM Camera power on
            ' The command is a fixed ASCII string. Send adds the address byte in front and the
            ' checksum after the text characters, and no reply is awaited.
            Send(Data)
        End Sub

        Public Sub CameraPowerOff() Implements Control.CameraPowerOff
            'begin sending data to com1 port
            Data = "r8101040003FF"           'OEM Camera power off

            Send(Data)
        End Sub


        Public Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub

        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub
        ''' <summary>
        ''' Reads six stored values with query F2 0 to F2 5, each reply needing at least 13 bytes.
        ''' Items 0 to 2 are temperatures, and items 3 to 5 are humidities. An item whose reply is
        ''' short leaves its label unchanged.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim Item As Byte

            'This code gets the temperature and humitidy values from the OSD

            For Item = 0 To 5
                ' The loop variable is the second byte of the query frame.
                Data = Chr(&HF2) + Chr(Item)
                Send(Data)
                If WaitForResponse(Camset.DefaultWait, 13) Then
                    Select Case Item
                        Case 0
                            ' Four hex characters from position 3, divided by 10, minus 40. For
                            ' example, &H01F4 = 500 gives 50 − 40 = 10.
                            TemperatureTimers.CurrentTempLabel.Text = (Val("&H" & Mid(Response, 3, 4))) / 10 - 40 'convert To temp
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = (Val("&H" & Mid(Response, 3, 4))) / 10 - 40
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = (Val("&H" & Mid(Response, 3, 4))) / 10 - 40
                        Case 3
                            ' Humidity uses the same field without the offset: &H0258 = 600 gives
                            ' 60.
                            TemperatureTimers.CurrentHumidityLabel.Text = (Val("&H" & Mid(Response, 3, 4))) / 10
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = (Val("&H" & Mid(Response, 3, 4))) / 10
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = (Val("&H" & Mid(Response, 3, 4))) / 10
                    End Select
                End If
            Next
        End Sub

        ''' <summary>
        ''' Reads seven time counters with queries F2 7 to F2 13, one per row of labels on the
        ''' TemperatureTimers form, each needing at least 13 reply bytes.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            'This code gets the timer details from the OSD
            Dim TotalTime As Integer
            Dim Hours As Integer
            Dim Minutes As Integer
            Dim Seconds As Integer
            Dim Item As Byte

            ' Item 6 is skipped here; ClearStatistics sends F2 6.
            For Item = 7 To 13
                Data = Chr(&HF2) + Chr(Item)
                Send(Data)
                If WaitForResponse(Camset.DefaultWait, 13) Then
                    ' The reply holds a four-character day count at position 3, then two-character
                    ' hours, minutes and seconds at 7, 9 and 11, all in hex text.
                    TotalTime = Val("&H" & Mid(Response, 3, 4))
                    Hours = Val("&H" & Mid(Response, 7, 2))
                    Minutes = Val("&H" & Mid(Response, 9, 2))
                    Seconds = Val("&H" & Mid(Response, 11, 2))

                    Select Case Item
                        Case 7
                            ' Days are split into weeks and remaining days. For example, &H000F =
                            ' 15 days gives weeks 02 and days 01. Format "0#" pads every field to
                            ' two digits.
                            TemperatureTimers.SinceBuiltW.Text = Format((TotalTime \ 7), "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format((TotalTime Mod 7), "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format((Hours), "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Minutes, "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Seconds, "0#")

                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(((TotalTime \ 7)), "0#")
                            TemperatureTimers.OnTourD.Text = Format(((TotalTime Mod 7)), "0#")
                            TemperatureTimers.OnTourH.Text = Format((Hours), "0#")
                            TemperatureTimers.OnTourM.Text = Format(Minutes, "0#")
                            TemperatureTimers.OnTourS.Text = Format(Seconds, "0#")

                        Case 9
                            TemperatureTimers.PanningW.Text = Format(((TotalTime \ 7)), "0#")
                            TemperatureTimers.PanningD.Text = Format(((TotalTime Mod 7)), "0#")
                            TemperatureTimers.PanningH.Text = Format((Hours), "0#")
                            TemperatureTimers.PanningM.Text = Format(Minutes, "0#")
                            TemperatureTimers.PanningS.Text = Format(Seconds, "0#")

                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(((TotalTime \ 7)), "0#")
                            TemperatureTimers.TiltingD.Text = Format(((TotalTime Mod 7)), "0#")
                            TemperatureTimers.TiltingH.Text = Format((Hours), "0#")
                            TemperatureTimers.TiltingM.Text = Format(Minutes, "0#")
                            TemperatureTimers.TiltingS.Text = Format(Seconds, "0#")

                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(((TotalTime \ 7)), "0#")
                            TemperatureTimers.StationaryD.Text = Format(((TotalTime Mod 7)), "0#")
                            TemperatureTimers.StationaryH.Text = Format((Hours), "0#")
                            TemperatureTimers.StationaryM.Text = Format(Minutes, "0#")
                            TemperatureTimers.StationaryS.Text = Format(Seconds, "0#")

                        Case 12
                            TemperatureTimers.WipingW.Text = Format(((TotalTime \ 7)), "0#")
                            TemperatureTimers.WipingD.Text = Format(((TotalTime Mod 7)), "0#")
                            TemperatureTimers.WipingH.Text = Format((Hours), "0#")
                            TemperatureTimers.WipingM.Text = Format(Minutes, "0#")
                            TemperatureTimers.WipingS.Text = Format(Seconds, "0#")

                        Case 13
                            TemperatureTimers.IRW.Text = Format(((TotalTime \ 7)), "0#")
                            TemperatureTimers.IRD.Text = Format(((TotalTime Mod 7)), "0#")
                            TemperatureTimers.IRH.Text = Format((Hours), "0#")
                            TemperatureTimers.IRM.Text = Format(Minutes, "0#")
                            TemperatureTimers.IRS.Text = Format(Seconds, "0#")

                    End Select
                End If
            Next

        End Sub
        ''' <summary>
        ''' Sent without waiting for any reply.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = Chr(&HF2) + Chr(6)
            Send(Data)

        End Sub

        ''' <summary>
        ''' Builds the text "[00" followed by the two-digit hex ASCII code of each digit character.
        ''' For example, "123" gives "[00313233". Any non-digit shows a message and nothing is sent,
        ''' while an empty serial sends "[00" alone.
        ''' </summary>
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
            Dim i As Byte

            'This code sets the value of the PCBA serial number
            Data = "[00"
            For i = 1 To Len(Serial)
                If Mid(Serial, i, 1) Like "[0-9]" Then
                    Data = Data & Hex(Microsoft.VisualBasic.Asc(Mid(Serial, i, 1)))
                Else
                    MsgBox("Invalid Serial Number", 0, "Error")
                    Exit Sub
                End If
            Next
            ' Send adds the address and checksum around the text frame.
            Send(Data)
        End Sub

        ''' <summary>
        ''' Clears the serial text box, sends "[01" and, if at least 25 bytes return, rebuilds nine
        ''' characters from the hex pairs at positions 8, 10 and so on up to 24.
        ''' </summary>
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
            Dim Char1 As Byte
            Dim ASCIIChar As Byte

            'This code gets the value of the PCBA serial number

            SettingsSerialNumber.SerialNoText.Text = vbNullString
            Data = "[01"
            Send(Data)
            If WaitForResponse(Camset.DefaultWait, 25) Then
                For Char1 = 0 To 8
                    ' Each pair is hex text for one character code. For example, "31" gives 49,
                    ' which appends "1".
                    ASCIIChar = Val("&H" & Mid(Response, 8 + (Char1 * 2), 2))
                    SettingsSerialNumber.SerialNoText.AppendText(Microsoft.VisualBasic.Chr(ASCIIChar))
                Next
            End If

        End Sub


        ''' <summary>
        ''' Alarm n learns preset 27 + n. Alarm 1 gives 28, and alarm 8, the highest one SetupForm
        ''' enables, gives 35, still inside the 39 user presets.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET - 1 + AlarmNo)
        End Sub

        ''' <summary>
        ''' Shutter, gain and alarm relay settings share the frame F0, sub-code, value, with
        ''' sub-codes 6, 7 and 5 respectively. None of them waits for a reply.
        ''' </summary>
        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            'begin sending data to com1 port

            Data = Chr(CAMERA_COMMAND_PRESET1) & Chr(6) & Chr(ShutterSpeed)
            Send(Data)

        End Sub
        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
            'begin sending data to com1 port

            Data = Chr(CAMERA_COMMAND_PRESET1) & Chr(7) & Chr(Gain)
            Send(Data)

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

            '********** AD_MIC_400 Does not support this function - Included to support SiteSet command

        End Sub

        ''' <summary>
        ''' Relay data is passed through as one byte; its bit layout comes from the caller.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            'begin sending data to com1 port
            Data = Chr(CAMERA_COMMAND_PRESET1) & Chr(5) & Chr(RelayData)
            Send(Data)
        End Sub


        ''' <summary>
        ''' Learns preset 50, the same constant whose value IrisOpen and IrisClose pass to
        ''' Camset.Delay.
        ''' </summary>
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow

            LearnPreset(CAMERA_RECALIBRATE_PRESET)
        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            '********** AD_MIC_400 Does not support this function - Included to support SiteSet command

        End Sub
        ''' <summary>
        ''' Soft-limit and no-dwell corners are stored by learning reserved presets 60 to 63 at the
        ''' current position.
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

        'Privacy Masking Commands
        Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
            'OEM Masks on
            LearnPreset(PRIVACY_REPLACE_ALL)
        End Sub
        ''' <summary>
        ''' Each privacy action in this group is a learn-preset call with a number from 81 to 95.
        ''' </summary>
        Public Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff
            'OEM Masks off
            LearnPreset(PRIVACY_UNCOVER_ALL)
        End Sub
        Public Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn
            'OEM Crosshair on
            LearnPreset(PRIVACY_SHOW_CURSOR)
        End Sub
        Public Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff
            'OEM Crosshair off
            LearnPreset(PRIVACY_HIDE_CURSOR)
        End Sub
        ''' <summary>
        ''' The literal 95 has the same value as PRIVACY_SET_WHOLE.
        ''' </summary>
        Public Sub PrivacyMaskWholeScreen() Implements Control.PrivacyMaskWholeScreen
            'OEM Mask whole screen
            LearnPreset(95)
        End Sub
        Public Sub PrivacyClearWholeScreen() Implements Control.PrivacyClearWholeScreen
            'OEM Clear whole screen
            LearnPreset(PRIVACY_CLEAR_WHOLE)
        End Sub
        Public Sub PrivacySetCrosshair() Implements Control.PrivacySetCrosshair
            'OEM Move crosshair
            LearnPreset(PRIVACY_SET_CURSOR)
        End Sub

        Public Sub PrivacySetMaskType() Implements Control.PrivacySetMaskType
            'OEM set mask type
            LearnPreset(PRIVACY_SET_STYLE)
        End Sub
        Public Sub PrivacySetMaskPixel() Implements Control.PrivacySetMaskPixel
            'OEM Move whole mask
            LearnPreset(PRIVACY_SET_CENTRAL)
        End Sub
        Public Sub PrivacyClearMaskPixel() Implements Control.PrivacyClearMaskPixel
            'OEM erase whole
            LearnPreset(PRIVACY_CLEAR_CENTRAL)
        End Sub
        Public Sub PrivacyShowMaskStyle() Implements Control.PrivacyShowMaskStyle
            'OEM show style
            LearnPreset(PRIVACY_SHOW_STYLE)
        End Sub
        Public Sub PrivacyHideMaskStyle() Implements Control.PrivacyHideMaskStyle
            'OEM hide style
            LearnPreset(PRIVACY_HIDE_STYLE)
        End Sub
        Public Sub PrivacySave() Implements Control.PrivacySave
            'OEM copy style
            LearnPreset(PRIVACY_SAVE_PARAMETER)
        End Sub
        ''' <summary>
        ''' Learns preset 82, PRIVACY_INIT_PARAMETER.
        ''' </summary>
        Public Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults
            'OEM load factory defaults
            LearnPreset(PRIVACY_INIT_PARAMETER)
        End Sub

        'Other privacy masking commands
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            'This subroutine allows all other privacy commands to be sent.

            Data = Chr(CAMERA_COMMAND_PRESET1)

            ' Frame is F0, then Byte1 + 100, then Byte2. For example, PrivacyCommand(&H50, 1)
            ' sends F0 B4 01, because 80 + 100 = 180 = &HB4. Nothing waits for a reply.
            Data = Data & Chr(Byte1 + 100) & Chr(Byte2)
            Send(Data)

        End Sub

        ''' <summary>
        ''' The caption, sector, menu and diagnosis methods in this stretch have empty bodies, so
        ''' calls through Control do nothing for this unit.
        ''' </summary>
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

        End Sub

        Public Sub ToggleCaptions() Implements Control.ToggleCaptions

        End Sub

        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

        End Sub

        ''' <summary>
        ''' On and off send the identical goto-preset 74 frame, so nothing on this side tells the
        ''' two states apart.
        ''' </summary>
        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            GotoPreset(OSD_TOGGLE)
        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            GotoPreset(OSD_TOGGLE)
        End Sub

        Public Sub DisplayMenu() Implements Control.DisplayMenu

        End Sub
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis

        End Sub

        ''' <summary>
        ''' Sends the one-byte frame 94 Reps times, waiting up to 500 ms each time. A reply whose
        ''' first byte equals the current address byte counts as a pass. Any other reply counts as a
        ''' fail, and no reply at all counts as a timeout. The result text is rewritten after every
        ''' attempt.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim TestNumber As Integer
            Dim Fails As Integer
            Dim BadResponse As Integer
            Dim Passes As Integer
            Dim Timeouts As Integer

            Fails = 0
            Passes = 0
            Timeouts = 0
            ' Cleared before the loop so that a cancel from an earlier test does not stop this one
            ' at once.
            TestCancelled = False

            ' A cancel does not exit the loop: the remaining iterations skip the test but still
            ' pause in Camset.Delay.
            For TestNumber = 1 To Reps
                If TestCancelled = False Then

                    Data = Chr(&H94)
                    Send(Data)

                    If WaitForResponse(500, 1) Then
                        ' Compares the first reply byte with the same Val-converted address that
                        ' Send put in front of the query.
                        If (Mid(Response, 1, 1) = (Chr(Val(Camset.CurrentAddress.Text)))) Then
                            Passes += 1
                        Else
                            Fails += 1
                        End If

                    Else
                        ' Len of a non-empty Response is treated as True, so any partial reply
                        ' counts as a fail rather than a timeout.
                        If Len(Response) Then
                            Fails += 1
                        Else
                            Timeouts += 1
                        End If
                    End If

                    ' Assigning Text first replaces the previous summary; the following lines
                    ' append to it.
                    CommsTesting.CommsTestResultsText.Text = "Test :: " + Format((TestNumber), "") + vbNewLine
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " + Format((Passes), "") + vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " + Format((Fails), "") + vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " + Format((Timeouts), ""))
                End If
                ' Pause of 50 between attempts through Camset.Delay, run whether or not the test
                ' was cancelled.
                Camset.Delay(&H32)

            Next TestNumber
        End Sub
        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms

        End Sub
        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms

        End Sub

        ''' <summary>
        ''' Only sets the flag. The running loop sees it on its next iteration, and it can change
        ''' mid-loop because WaitForResponse pumps DoEvents.
        ''' </summary>
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest

            TestCancelled = True

        End Sub
        ''' <summary>
        ''' Scans addresses 1 to 254 with the same 94 query used by TestMicComms. It lists every
        ''' address that returns at least one byte within 200 ms.
        ''' </summary>
        Public Sub DetectMics() Implements Control.DetectMics

            Dim AddressCount As Integer

            TestCancelled = False

            For AddressCount = 1 To 254

                If TestCancelled = False Then

                    'Check Micset protocol on address.
                    Data = Chr(&H94)

                    ' The scan works by rewriting Camset.CurrentAddress, which Send reads. After
                    ' the scan, the box is left at the last address tried: 254, or the one reached
                    ' when the scan was cancelled.
                    Camset.CurrentAddress.Text = Format((AddressCount), "") 'set current address to address counted to

                    Send(Data)                          'send it

                    If (WaitForResponse(200, 1)) Then
                        ' Shows up to ten characters from position 8 of the reply. Mid returns an
                        ' empty string if the reply is shorter.
                        CommsTesting.CommsTestResults2Text.AppendText("Addr " + Format((AddressCount), "") + " :: " + Mid(Response, 8, 10) + vbNewLine)
                    End If
                    Camset.Delay(&H32)

                End If

            Next AddressCount
        End Sub

        ''' <summary>
        ''' Matrix alarm and channel commands are ASCII text frames starting with "l", with numbers
        ''' inserted as CharToHex text. No reply is awaited.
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
        ''' Selects tour n by learning preset 70 + n, so tour 1 gives 71 and tour 6 gives 76. It
        ''' then sends the single text frame "T".
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
            Data = "T"
            Send(Data)
            'The T default command is accepted in all protocolls and can be used to start the default tour

        End Sub

        ''' <summary>
        ''' Tours 1 to 3 send the single byte B0, B1 or B2. Higher numbers show a message and send
        ''' nothing.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

            If TourNumber <= 3 Then
                Data = Chr(&HB0 + TourNumber - 1)
                Send(Data)
            Else
                MsgBox("Tour number is not valid.  Only 3 tours are available", vbOKOnly, "Info")
            End If

        End Sub

        ''' <summary>
        ''' The MaxPresetNo parameter hides the class constant of the same name inside this method.
        ''' It first selects the tour with LearnPreset, then sends one "R00" text frame for each
        ''' block of eight presets.
        ''' </summary>
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

            Dim DwellNumber As Byte
            Dim Command As Byte
            Dim DataByte As Byte

            'begin sending data to com1 port
            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)

            ' Blocks run from 0 to MaxPresetNo \ 8. For example, 10 gives blocks 0 and 1, and 16
            ' gives blocks 0, 1 and 2, the last holding only zeros.
            For DwellNumber = 0 To MaxPresetNo \ 8
                ' Each frame carries the dwell and the block number as hex text, followed by eight
                ' preset numbers.
                Data = "R00" + CharToHex(Dwell) + CharToHex(DwellNumber)
                For Command = 1 To 8
                    ' Block b covers presets 8b + 1 to 8b + 8. Numbers above MaxPresetNo are sent
                    ' as 0. For example, with 10, block 1 is 9, 10, 0, 0, 0, 0, 0, 0.
                    DataByte = Command + DwellNumber * 8
                    If DataByte > MaxPresetNo Then DataByte = 0
                    Data = Data & CharToHex(DataByte)
                Next Command
                Send(Data)
            Next DwellNumber

        End Sub

        ''' <summary>
        ''' Recording uses A0 to A2 for tours 1 to 3. StopRecordPattern sends A3 whatever tour
        ''' number it is given.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern

            If TourNumber <= 3 Then
                Data = Chr(&HA0 + TourNumber - 1)
                Send(Data)
            Else
                MsgBox("Tour number is not valid.  Only 3 tours are available", vbOKOnly, "Info")
            End If

        End Sub

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

            Data = Chr(&HA3)
            Send(Data)
        End Sub

        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

        End Sub

        ''' <summary>
        ''' Returns False only when the user cancels the zero-address prompt; otherwise it sends F0
        ''' 04 followed by the address and returns True. Camset.CurrentAddress is not changed, so
        ''' later frames still go to the old address until that box is updated.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim MsgBoxResponse As MsgBoxResult

            ChangeAddress = False

            If NewAddress = 0 Then
                MsgBoxResponse = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If MsgBoxResponse = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If
            ' Values above 254 are replaced by 1, both in the frame and in the MicSettings text
            ' box.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", vbOKOnly, "Info")
            End If

            ' Framed by Send with the current, old address. The reply is not awaited.
            Data = Chr(&HF0) + Chr(&H4) + Chr(NewAddress)
            Send(Data)
            ChangeAddress = True

        End Function

        ''' <summary>
        ''' Reset is the frame CC 09, with no wait.
        ''' </summary>
        Public Sub ResetMic() Implements Control.ResetMic


            Data = Chr(&HCC) + Chr(&H9)
            Send(Data)

        End Sub

        ''' <summary>
        ''' The defaults, comms, EEPROM and thermal methods from here on have empty bodies and send
        ''' nothing.
        ''' </summary>
        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults


        End Sub

        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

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
        ''' Turns text such as "C7 02 05" into the bytes C7, 02, 05 and passes them to Send, which
        ''' adds the address and checksum. Hex digits build up a token, and any other character ends
        ''' it. Every token must be exactly two digits, otherwise a message is shown and nothing is
        ''' sent.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim I As Integer
            Dim HexString As String = vbNullString

            Data = vbNullString

            For I = 1 To Len(Command)
                ' Only upper-case A to F count as hex letters. Lower-case letters, spaces and
                ' commas act as separators.
                If IsNumeric(Mid(Command, I, 1)) Or Mid(Command, I, 1) Like "[A-F]" Then
                    HexString = HexString + Mid(Command, I, 1)
                Else
                    ' Two separators in a row, such as a double space, create an empty token and
                    ' are rejected like a one-digit token.
                    If Len(HexString) <> 2 Then
                        MsgBox("Incorrectly Formated Command", 0, "Info")
                        Exit Sub
                    Else
                        Data = Data + Chr(Val("&H" & HexString))
                        HexString = vbNullString

                    End If
                End If
            Next I

            ' The last token has no separator after it, so it is checked here. An empty command
            ' ends with an empty token and is rejected.
            If Len(HexString) <> 2 Then
                MsgBox("Incorrectly Formated Command", 0, "Info")
                Exit Sub
            Else
                Data = Data + Chr(Val("&H" & HexString))
                HexString = vbNullString
            End If

            Send(Data)

        End Sub

        ''' <summary>
        ''' Sets the serial port to 4800 baud, no parity, 8 data bits and 1 stop bit. It then
        ''' enables or disables controls across the application's forms to match what this class
        ''' implements. Most controls whose methods here have empty bodies are disabled, and
        ''' controls for methods that send frames are enabled.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm

            ' List changes are turned off while the forms are rebuilt and turned back on at the
            ' end. This covers the baud rate list that is cleared and refilled below.
            Camset.EnableListChanges = False

            'Setup relevant form to correctly issue commands
            Camset.SetupCommPort(4800, IO.Ports.Parity.None, 8, 1)

            'Aux Controls
            Camset.ConfigureMicCommsButton.Enabled = True                                                           'Sitset/Config Com

            'Control Settings
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            SettingsControl.ClearNonDwellButton.Enabled = True
            SettingsControl.NDZBottomRightButton.Enabled = True
            SettingsControl.NDZTopLeftButton.Enabled = True

            'Presets/Tours
            PresetsTours.StartTourButton.Enabled = False
            ' Tour entry by preset and dwell is disabled here, while the recording and play
            ' controls stay enabled.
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

            'Mic Settings
            MicSettings.MicBaudRateList.Enabled = True

            'Comms Settings
            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False
            ' The comms mode radios are disabled with four-wire checked, so that mode stays
            ' selected.
            CamsetSettings.FourWire.Checked = True

            'Auxilliary Commands
            AuxQuickStart.MenuButton.Enabled = False

            'PTZ Settings
            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True

            'On Screen Data
            AuxQuickStart.OnScreenDataCheck.Enabled = True


            'Auxillary Commands
            AuxQuickStart.AutoPanCheck.Enabled = False
            AuxQuickStart.DZCheck.Enabled = False
            AuxQuickStart.IRCheck.Enabled = True
            AuxQuickStart.WasherCheck.Enabled = True
            AuxQuickStart.WiperCheck.Enabled = True
            AuxQuickStart.PTZScaleCheck.Enabled = True
            AuxQuickStart.SlowZoomCheck.Enabled = False

            'Focus controls
            AuxQuickStart.AutoFocusRadio.Enabled = True
            AuxQuickStart.FocusFarButton.Enabled = True
            AuxQuickStart.FocusNearButton.Enabled = True
            ' ManualFocusRadio and ManualIrisRadio are disabled for the user but are still checked
            ' in code by FocusNear, FocusFar, IrisOpen and IrisClose.
            AuxQuickStart.ManualFocusRadio.Enabled = False

            'Iris control
            AuxQuickStart.IrisControls.Enabled = True
            AuxQuickStart.IrisCloseButton.Enabled = True
            AuxQuickStart.IrisOpenButton.Enabled = True
            AuxQuickStart.ManualIrisRadio.Enabled = False
            AuxQuickStart.AutoIrisRadio.Enabled = True

            PTZControls.SpeedTrackBar.Enabled = True


            'Setup command buttons
            PTZControls.StopButton.Enabled = True
            PTZControls.DownButton.Enabled = True
            PTZControls.RightButton.Enabled = True
            PTZControls.LeftButton.Enabled = True


            'Setup file menu
            Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
            Camset.ShowBootMessageToolStripMenuItem.Enabled = False
            Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False


            'Setup MIC menu
            Camset.ResetMICToolStripMenuItem.Enabled = True

            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True

            'Setup Config menu

            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False


            'Baud rate list
            Camset.CamsetBaudRateList.Enabled = True
            ' The baud list is rebuilt with the single entry 4800, matching the port set at the
            ' top.
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.SelectedItem = "4800"

            'Setup form buttons
            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = True

            'Protocol list
            MicSettings.MicProtocolList.Enabled = False

            'Setup aux buttons
            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False

            'Camera Settings
            SettingsCamera.ApplyLensRecalButton.Enabled = False
            ' Lens recalibration settings are disabled because SetLensRecal has an empty body;
            ' RecalibrateNow stays enabled because it sends a learn-preset frame.
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = True

            'Pan/tilt reverse
            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Text = "On"
            SettingsControl.PanReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOffRadio.Enabled = True
            SettingsControl.TiltReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOnRadio.Enabled = True
            SettingsControl.TiltReverseOnRadio.Text = "On"

            'Auto lowlight
            SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
            SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True

            'Image Flip
            SettingsControl.ImageFlipOffRadio.Enabled = True
            SettingsControl.ImageFlipOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Visible = True
            SettingsControl.ImageFlipOnRadio.Text = "On"

            'Washwipe
            SettingsControl.WashwipeOffRadio.Enabled = True
            SettingsControl.WashwipeOnRadio.Enabled = True

            'Alarm settings
            SettingsAlarm.AutoAlarmOffRadio.Enabled = True
            SettingsAlarm.AutoAlarmOnRadio.Enabled = True
            SettingsCamera.DigitalZoomOffRadio.Enabled = True
            SettingsCamera.DigitalZoomOnRadio.Enabled = True
            SettingsAlarm.MultiAlarmOffRadio.Enabled = True
            SettingsAlarm.MultiAlarmOnRadio.Enabled = True

            'AutoFlip
            SettingsControl.AutoFlipOffRadio.Enabled = False
            SettingsControl.AutoFlipOnRadio.Enabled = False

            'EFlip
            SettingsControl.EFlipOffRadio.Enabled = False
            SettingsControl.EFlipOnRadio.Enabled = False

            'Phocell_IR
            SettingsIRLowlight.PhotocellIROffRadio.Enabled = True
            SettingsIRLowlight.PhotocellIROnRadio.Enabled = True
            SettingsIRLowlight.AutoIROffRadio.Enabled = True
            SettingsIRLowlight.AutoIROnRadio.Enabled = True

            'Power controls
            SettingsCamera.CameraPowerOffRadio.Enabled = False
            ' Camera power radios are disabled even though CameraPowerOn and CameraPowerOff send
            ' frames.
            SettingsCamera.CameraPowerOnRadio.Enabled = False

            'IRIS setup
            SettingsIRLowlight.MaxGainList.Enabled = True
            SettingsIRLowlight.MinShutterList.Enabled = True

            'Setup Config menu
            DefaultLoader.LoadFactoryDefaults.Enabled = False


            'Control PC board
            SettingsControl.FindEndStopsButton.Enabled = True

            'Aux Controls
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True


            'Multi-alarm
            SettingsAlarm.MultiAlarmPos2.Enabled = True
            SettingsAlarm.MultiAlarmPos1.Enabled = True
            SettingsAlarm.MultiAlarmPos3.Enabled = True
            SettingsAlarm.MultiAlarmPos4.Enabled = True
            SettingsAlarm.MultiAlarmPos5.Enabled = True
            SettingsAlarm.MultiAlarmPos6.Enabled = True
            ' Multi-alarm positions 1 to 8 are enabled and 9 to 12 disabled. This keeps
            ' LearnMultiAlarmPos within presets 28 to 35.
            SettingsAlarm.MultiAlarmPos12.Enabled = False
            SettingsAlarm.MultiAlarmPos7.Enabled = True
            SettingsAlarm.MultiAlarmPos11.Enabled = False
            SettingsAlarm.MultiAlarmPos8.Enabled = True
            SettingsAlarm.MultiAlarmPos10.Enabled = False
            SettingsAlarm.MultiAlarmPos9.Enabled = False

            'Camera settings
            SettingsAlarm.SetAlarmRelaysButton.Enabled = True
            'Re-arm
            SettingsAlarm.ReArm60Radio.Enabled = True
            SettingsAlarm.ReArm10Radio.Enabled = True
            SettingsAlarm.ReArm5Radio.Enabled = True
            SettingsAlarm.ReArm1Radio.Enabled = True
            'Relay 2 type
            SettingsAlarm.Relay2NormClosedRadio.Enabled = True
            SettingsAlarm.Relay2NormOpenRadio.Enabled = True

            'Relay 1 type
            SettingsAlarm.Relay1NormClosedRadio.Enabled = True
            SettingsAlarm.Relay1NormOpenRadio.Enabled = True

            'Relay 2 alarms
            SettingsAlarm.Relay2Alarms1to8Radio.Enabled = True
            SettingsAlarm.Relay2Alarms5to8Radio.Enabled = True

            'Relay 1 alarms
            SettingsAlarm.Relay1Alarms1to8Radio.Enabled = True
            SettingsAlarm.Relay1Alarms1to4Radio.Enabled = True

            'Auto home
            SettingsControl.AutoHomeOffRadio.Enabled = True
            SettingsControl.HomeToTourRadio.Enabled = True
            ' The pattern home option and the home time fields are disabled, matching the empty
            ' SetAutoHomePattern and SetAutoHomeTime.
            SettingsControl.HomeToPatternRadio.Enabled = False
            SettingsControl.HomeToPresetRadio.Enabled = True
            SettingsControl.SetHomeTimeButton.Enabled = False
            SettingsControl.HomeSecondsText.Enabled = False
            SettingsControl.HomeMinutesText.Enabled = False

            'Setup config menu
            DefaultLoader.GetMicSettings.Enabled = False
            DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
            DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
            DefaultLoader.SaveDefaultsButton.Enabled = True
            DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True

            SettingsControl.LearnHomePositionButton.Enabled = True

            SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
            SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True


            'Setup pot test values
            MotorTestMain.MotorTestClearButton.Enabled = True
            ' Motor test controls are enabled for the PotTest steps. The preset buttons correspond
            ' to steps 6 to 9 on presets 1 and 2.
            MotorTestPTZ.MotorTestGoPreset2Button.Enabled = True
            MotorTestPTZ.MotorTestGoPreset1Button.Enabled = True
            MotorTestPTZ.LatchPTZCheckbox.Enabled = True
            MotorTestMain.PSULevelLabel.Enabled = True
            ' Both control card radios are enabled because PotTest picks the supply scaling from
            ' the 6E radio.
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
            ' Automatic mode is checked by default on the rotation analyser.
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

            'Setup the form buttons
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

            'Privacy Settings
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
            'Privacy 4 Commands
            Privacy4Calibration.Privacy4CalibrationButton.Enabled = False
            ' The Privacy 4 controls that follow are all disabled, matching the empty Privacy4
            ' methods.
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

            'Privacy 4 Configuration calibration
            Privacy4Calibration.Privacy4ParameterCalibrationButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationDownLargeButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationDownSmallButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationUpLargeButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationUpSmallButton.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Enabled = False
            Privacy4Calibration.Privacy4ParameterCalibrationValueByte2Text.Enabled = False
            Privacy4Calibration.Privacy4ParameterCallibrationSettingCombo.Enabled = False

            SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False
            ' Mask data transfer controls are disabled along with the other Privacy 4 controls.
            SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False


            'Comms test
            CommsTesting.CancelCommsTestButton.Enabled = True
            CommsTesting.CommsTestResults2Text.Enabled = True
            CommsTesting.DetectAllMicsButton.Enabled = True
            CommsTesting.CommsTestResultsText.Enabled = True
            CommsTesting.CommsTestButton.Enabled = True
            ' Only the MIC comms test is offered, since TestCamComms and TestAlarmComms have empty
            ' bodies.
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = True
            CommsTesting.MicCommsTestRadio.Checked = True
            CommsTesting.CommsTestRepsText.Enabled = True

            'Data Monitor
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

            'Data and Time
            TemperatureTimers.ClearStatsButton.Enabled = True

            'Serial Number
            SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            ' Serial number controls are disabled even though SetSerialNumber and GetSerialNumber
            ' send frames.
            SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            SettingsSerialNumber.SerialNoText.Enabled = False

            'EEPROM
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


            'Remap aux
            ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = False
            ' Aux remapping is disabled, matching the empty ReMapAux.
            ReMapPelcoAux.ReMapAuxSetButton.Enabled = False
            ReMapPelcoAux.ReMapAuxFunctionList.Enabled = False
            ReMapPelcoAux.ReMapAuxNumberList.Enabled = False

            'Adjust brushed motor parameters
            BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
            BrushedMotorParams.BrushedParamsSetButton.Enabled = True
            BrushedMotorParams.BrushedParamsValueText.Enabled = True

            'Thermal settings
            SettingsThermal.ThermalBrightnessButton.Enabled = False
            ' The thermal controls that follow are all disabled, matching the empty Thermal
            ' methods.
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

            'Sony Set controls


            SettingsSonySet.SonySetCommand1List.Enabled = False
            ' The preset command table controls that follow are all disabled. CallSonySetPreset,
            ' which does send a frame, cannot be reached from this form while they are off.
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

            'Set up form
            Camset.EnableListChanges = True
        End Sub

        ''' <summary>
        ''' Empty body: no status is requested.
        ''' </summary>
        Public Sub GetMicStatus() Implements Control.GetMicStatus
        End Sub


        ''' <summary>
        ''' Auto-home on preset, auto-home on tour and auto-home off are reserved learn presets 64,
        ''' 65 and 66.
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

        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime

        End Sub

        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux

        End Sub

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

        End Sub

        ''' <summary>
        ''' Declared with a String result but has no body, so it returns Nothing.
        ''' </summary>
        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

        End Function


        ''' <summary>
        ''' Goes to preset 239 + n. For example, 1 gives 240 (CAMERA_COMMAND_PRESET1) and 11 gives
        ''' 250 (CAMERA_COMMAND_PRESET10).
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
        ''' Declared functions with no body, returning the type's default value; nothing is sent.
        ''' </summary>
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

        ''' <summary>
        ''' IR illumination on and off are reserved learn presets 53 and 54.
        ''' </summary>
        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn

            LearnPreset(IR_ILLUMINATION_ON_PRESET)

        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff

            LearnPreset(IR_ILLUMINATION_OFF_PRESET)

        End Sub

        ''' <summary>
        ''' Each privacy configuration sends two PrivacyCommand frames, first sub-command &amp;H50
        ''' with a layout value, then &amp;H8 with a second value. For example, upright sends F0 B4
        ''' 01, then F0 6C 07.
        ''' </summary>
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            PrivacyCommand(&H50, &H1)
            PrivacyCommand(&H8, &H7)

        End Sub
        ''' <summary>
        ''' Sends the pair &amp;H50/3 and &amp;H8/7.
        ''' </summary>
        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            PrivacyCommand(&H50, &H3)
            PrivacyCommand(&H8, &H7)

        End Sub
        ''' <summary>
        ''' Sends the pair &amp;H50/2 and &amp;H8/6.
        ''' </summary>
        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            PrivacyCommand(&H50, &H2)
            PrivacyCommand(&H8, &H6)

        End Sub
        ''' <summary>
        ''' Sends the pair &amp;H50/3 and &amp;H8/7.
        ''' </summary>
        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            PrivacyCommand(&H50, &H3)
            PrivacyCommand(&H8, &H7)

        End Sub
        Public Sub EFlipOn() Implements Control.EFlipOn

        End Sub
        Public Sub EFlipOff() Implements Control.EFlipOff

        End Sub

        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

        End Sub

        ''' <summary>
        ''' Frame F3, parameter number, value, then a one-byte wait. Both numbers are sent as single
        ''' bytes.
        ''' </summary>
        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

            Data = Chr(&HF3) + Chr(MotorParameter) + Chr(Value)
            Send(Data)
            WaitForResponse(Camset.DefaultWait, 1)


        End Sub
        ''' <summary>
        ''' Empty body: changing site sends nothing for this unit.
        ''' </summary>
        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub
    End Class 'of AD_MIC_400 Class

End Module
