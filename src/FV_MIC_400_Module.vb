''' <summary>
''' Drives a pan-tilt-zoom unit over a serial link by building short ASCII commands, framing them in
''' Send with an address, a length, a wiring-mode digit and an XOR checksum, and handing them to
''' Communications.Transmit. Replies arrive one byte at a time through ReceiveData, which assembles
''' a frame into the shared Response field and sets ResponseSaved once the frame's own length field
''' is reached. WaitForResponse spins on that flag, so every query must call Send first and read
''' Response only after the wait returns True. Motion commands keep their direction and on/off bits
''' in fields, and ManualControl resends the whole state on every call, while most feature switches
''' are sent as LearnPreset calls with reserved numbers. Results go straight into controls on the
''' application's forms, and SetupForm enables the controls this unit supports.
''' </summary>
Module FV_MIC_400_Module

''' <summary>
''' Every command writes the shared Data field and most read the shared Response field, so two
''' commands interleaved through the DoEvents loop in WaitForResponse would overwrite each other's
''' buffers; the public members are meant to run one after another.
''' </summary>
Public Class FV_MIC_400

    Implements Control

    'create new class for FV MIC Interface

    Private Data As String
    Private HexSpeed As String  'used when converting decimal speed to hex values

    'byte references start at 1

    'active commands (much less than in 5400 as control over and above speed and direction is automatic
    Private FocusFarBit As Boolean
    ''' <summary>
    ''' These direction and on/off flags persist between calls. ManualControl packs all of them into
    ''' its first flag byte each time, so starting one axis never clears another, and only StopMic
    ''' turns the on bits off.
    ''' </summary>
    Private ZoomOn As Boolean
    Private ZoomOutBit As Boolean
    Private TiltOn As Boolean
    Private TiltDown As Boolean
    Private PanOn As Boolean
    Private PanRight As Boolean

    Private CloseIris As Boolean
    ''' <summary>
    ''' Starts True so that no iris open or close bit is sent until IrisOpen or IrisClose clears it;
    ''' StopMic sets it back to True.
    ''' </summary>
    Private StopIris As Boolean = True
    Private FocusOn As Boolean


    'Transparent and Command mode stuff
    Private Response As String
    ''' <summary>
    ''' Framing state for ReceiveData: PreviousByte spots the LF that starts a frame, MessageType
    ''' records whether the frame is a boot line or a reply, ReceiveCount tracks how many characters
    ''' Response holds, and ResponseLength is read from the frame's fourth and fifth characters.
    ''' </summary>
    Private PreviousByte As Byte
    Private MessageType As Byte
    Private ReceiveCount As Integer
    Private ResponseLength As Integer
    ''' <summary>
    ''' Set by ReceiveData when a reply reaches ResponseLength characters; cleared by
    ''' WaitForResponse before each wait and by every LF that arrives.
    ''' </summary>
    Private ResponseSaved As Boolean
    ''' <summary>
    ''' Chooses what the next PotTest call does: 0 polls the readings, 1 to 9 run a single action.
    ''' SetPotTestControl writes it and PotTest sets it back to 0 after any action.
    ''' </summary>
    Private PotTestControl As Integer
    Private CommsDirection As Byte = 2
    Private StartCommsSelection As Integer
    'receive debug
    Private TestCancelled As Boolean
    Private XPos As Integer

    ''' <summary>
    ''' Same value that MaxPreset returns. Inside ProgramPresetTour a parameter with this name hides
    ''' the constant, so the tour length there comes from the caller.
    ''' </summary>
    Const MaxPresetNo As Integer = 64


    ''' <summary>
    ''' Names for the MessageType values; ReceiveData itself assigns the literals 0, 1 and 2.
    ''' </summary>
    Private Const MessageTypeNothing As Integer = 0
    Private Const MessageTypeBoot As Integer = 1
    Private Const MessageTypeReply As Integer = 2

    ''' <summary>
    ''' Equal to the upper clamp in ScaleSpeed, the largest value a single speed field carries.
    ''' </summary>
    Private Const MaxSpeed As Integer = 255

    '
    'PreSets
    Private Const HOME_POSITION As Integer = 1
    '2-61    SET/RECALL PRESET POSITION
    Private Const WASHWIPE_PRESET As Integer = 62  'Sets the washer/wiper preset
    Private Const AUTO_ALARM_GOTO_PRESET As Integer = 63  'This is the preset position the camera goes to when an auto alarm is triggered
    'multiple auto alarm positions start here
    Private Const MULTI_ALARM_PRESET As Integer = 50
    Private Const FIND_END_STOPS As Integer = 98    ' This operation calls the preset 98 to set the factory default PAN, TILT, ZOOM and other paramters.  It also finds the end-stop for pan, tilt and zoom
    Private Const SHOW_STARTUP_MESS As Integer = 99


    ''' <summary>
    ''' Feature methods further down pass numbers from this block to LearnPreset or GotoPreset, so a
    ''' feature switch travels as an ordinary "M" or "L" command with the number in place of a
    ''' preset.
    ''' </summary>
    Private Const IR_ILLUMINATION_ON_PRESET As Integer = 178
    Private Const IR_ILLUMINATION_OFF_PRESET As Integer = 179
    Private Const TILT_PRESET As Integer = 180
    Private Const STOP_TILT_PRESET As Integer = 181
    Private Const CAM_SCI_38k4_PRESET As Integer = 182
    Private Const CAM_SCI_96_PRESET As Integer = 184
    Private Const CAM_SCI_19k2_PRESET As Integer = 183
    Private Const VISCA_38k4_PRESET As Integer = 185
    Private Const VISCA_19k2_PRESET As Integer = 186
    Private Const VISCA_96_PRESET As Integer = 187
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
    Private Const AUTOHOME_OFF_PRESET As Integer = 206
    Private Const MULTI_ALARM_ON_PRESET As Integer = 207
    Private Const MULTI_ALARM_OFF_PRESET As Integer = 208
    Private Const DIGITAL_ZOOM_DISABLE As Integer = 209
    Private Const DIGITAL_ZOOM_ENABLE As Integer = 210
    ''' <summary>
    ''' Tours 1 to 6 map onto 211 to 216; StartPresetTour and ProgramPresetTour add TourNumber - 1
    ''' to this first value.
    ''' </summary>
    Private Const SET_TOUR1_PRESET As Integer = 211
    Private Const SET_TOUR6_PRESET As Integer = 216

    Private Const AUTOFLIP_ON_PRESET As Integer = 217
    Private Const AUTOFLIP_OFF_PRESET As Integer = 218
    Private Const WASHWIPE_ON_PRESET As Integer = 219
    Private Const WASHWIPE_OFF_PRESET As Integer = 220

    'Preset Generate Masking Area

    Private Const PRIVACY_PRESET_START As Integer = 221
    ''' <summary>
    ''' All of the named privacy numbers below fall within 221 to 235, the span these two bounds
    ''' give.
    ''' </summary>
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
    ''' CallSonySetPreset adds PresetNumber - 1 to this base. GetPosition, GoToPosition and PotTest
    ''' pass CAMERA_COMMAND_PRESET10 to WaitForResponse, where its value 250 acts as a 250 ms
    ''' timeout.
    ''' </summary>
    Private Const CAMERA_COMMAND_PRESET1 As Integer = 240
    Private Const CAMERA_COMMAND_PRESET10 As Integer = 250
    Private Const CAMERA_RECALIBRATE_PRESET As Integer = 251
    Private Const RESET_PRESETS_PRESET As Integer = 255
    ''' <summary>
    ''' Bit masks tested by GetMicStatus. The values 1 to 128 repeat for the second status byte, so
    ''' a mask only has meaning together with the Response position GetMicStatus reads it from.
    ''' </summary>
    Private Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1  ' And with Bit 0 of camera String 1 to check if Auto Iris is on
    Private Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2 ' And with Bit 1 of camera String 1 to check if Auto Focus is on
    Private Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4 ' And with Bit 2 of camera String 1 to check if PTZ Scale is on
    Private Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8 ' And with Bit 3 of camera String 1 to check if PT reverse is on
    Private Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = 16 ' And with Bit 4 of camera String 1 to check if tilt reverse is on
    Private Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = 32 ' And with Bit 5 of camera String 1 to check if image flip is on
    Private Const GET_MIC_SETTINGS_WASHWIPE As Integer = 64 ' And wit Bit 6 of camera String 1 to check if washwipe is on
    Private Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = 128 ' And with Bit 7 of camera String 1 to check if Auto Alarm is on   ie String 1 is byte 8
    Private Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1 ' And with Bit 0 of camera String 2 to check if Multi Alarm is on    ie String 2 is byte 10
    Private Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2 ' And with Bit 1 of camera String 2 to check if Photocell is on
    Private Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4 ' And with Bit 2 of camera String 2 to check if power is on
    Private Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8 ' And with Bit 3 of camera String 2 to check if DZ is on
    Private Const GET_MIC_SETTINGS_AUTOFLIP As Integer = 16 ' And with Bit 4 of camera String 2 to check if Auto flip is on
    Private Const GET_MIC_SETTINGS_AUTO_IR As Integer = 32 ' And with Bit 5 of camera String 2 to check if Auto IR is on
    Private Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = 64 ' And with Bit 6 of camera String 2 to check if Auto Low Light is on
    Private Const GET_MIC_SETTINGS_AUTOHOME As Integer = 128 ' And with Bit 7 of camera String 2 to check if Auto Home is on
    Private Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1 ' And with Bit 0 of camera string 3 to check if home is preset ( 0 if tour) ie String 3 is byte 12

    ''' <summary>
    ''' Speed percentages last given to Left/Right and Up/Down. They stay set after StopMic, and
    ''' ManualControl scales them with ScaleSpeed only while the matching axis is on.
    ''' </summary>
    Private PanSpeed As Integer
    Private TiltSpeed As Integer   ' up/down and/or left/right speeds

    ''' <summary>
    ''' Home is stored as ordinary preset 1, so this sends the same command as LearnPreset(1), the
    ''' action PotTest case 6 runs.
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition

        LearnPreset(HOME_POSITION)

    End Sub

    ''' <summary>
    ''' Asks the unit for its current axis positions with the one-letter "O" query and decodes the
    ''' reply. The reply is accepted only if it arrives within 250 ms.
    ''' </summary>
    Public Function GetPosition() As MICPosition Implements Control.GetPosition

        Dim Position As MICPosition
        Data = "O"

        Send(Data)

        ' In two-wire mode WaitForResponse always returns False, so the fields of Position are
        ' never assigned and the method returns the structure as declared.
        If WaitForResponse(CAMERA_COMMAND_PRESET10) Then

            ' Each axis is three hex digits read from the reply: tilt at positions 11-13, pan at
            ' 14-16 and zoom at 17-19. For example "1F4" gives 500. The sending order in
            ' GoToPosition is pan, tilt, zoom.
            Position.PanPos = Val("&H" & Mid(Response, 14, 3))
            Position.TiltPos = Val("&H" & Mid(Response, 11, 3))
            Position.ZoomPos = Val("&H" & Mid(Response, 17, 3))

        End If

        Return Position

    End Function

    ''' <summary>
    ''' Sends an absolute move as "N" followed by pan, tilt and zoom, then three zero digits. The
    ''' wait result is ignored, so the method returns the same way whether or not the unit answered.
    ''' </summary>
    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        ' Mid(..., 2, 3) drops the first character of IntToHex's text and keeps the next three,
        ' matching the three-digit fields that GetPosition reads back.
        Data = "N" & Mid(IntToHex(NewPosition.PanPos), 2, 3)
        Data = Data & Mid(IntToHex(NewPosition.TiltPos), 2, 3)
        Data = Data & Mid(IntToHex(NewPosition.ZoomPos), 2, 3)
        Data = Data + "000"

        Send(Data)
        WaitForResponse(CAMERA_COMMAND_PRESET10)

    End Sub

    ''' <summary>
    ''' One step of the motor test, meant to be called repeatedly. In state 0 it polls the readings,
    ''' updates the running statistics, the labels, the XML log and the graph; other states run a
    ''' single motion or preset action and fall back to polling on the next call.
    ''' </summary>
    Public Sub PotTest() Implements Control.PotTest

        'this allows the pot test to execute even when comms might go wrong
        Dim PanPos As Integer
        ' These locals hide the PanSpeed and TiltSpeed fields, so the speeds decoded from the
        ' reply never change the speeds that ManualControl sends.
        Dim PanSpeed As Integer
        Dim TiltPos As Integer
        Dim TiltSpeed As Integer
        Dim PanPWM As Integer
        Dim TiltPWM As Integer
        Dim PSUReading As Integer
        Dim PSULevel As Single

        ' PotTestControl is set from outside through SetPotTestControl, so a button press only
        ' changes the state and the action happens on the next PotTest call.
        Select Case PotTestControl
            Case 0
                Data = "t"

                Send(Data)

                ' The "t" reply is accepted only within 250 ms; in two-wire mode the wait always
                ' fails and every poll takes the one-second pause below.
                If WaitForResponse(CAMERA_COMMAND_PRESET10) Then

                    'get current settings

                    PanPos = Val("&H" & Mid(Response, 20, 4))
                    ' Every reading is four hex digits. Pan speed, PWM and position sit at 12, 16
                    ' and 20, the tilt equivalents at 28, 32 and 36, and the supply reading at 40.
                    TiltPos = Val("&H" & Mid(Response, 36, 4))
                    PanPWM = Val("&H" & Mid(Response, 16, 4))
                    TiltPWM = Val("&H" & Mid(Response, 32, 4))
                    PanSpeed = Val("&H" & Mid(Response, 12, 4))
                    TiltSpeed = Val("&H" & Mid(Response, 28, 4))
                    PSUReading = Val("&H" & Mid(Response, 40, 4))

                    ' With the 6E card radio checked the reading is halved hundredths of a volt:
                    ' 600 gives 600 * 2 / 100 = 12.00 V. Otherwise it is scaled by 0.04981, so 241
                    ' gives about 12.00 V.
                    If MotorTestSettings.MotorTest6EControlCardRadio.Checked Then   ' psu level is multiplier of 100
                        PSULevel = (PSUReading * 2) / 100
                    Else

                        PSULevel = PSUReading * 0.04981

                    End If

                    'process data for max / min stats
                    If PanPWM < Camset.MinPanPWM Then
                        Camset.MinPanPWM = PanPWM
                    End If

                    ' Minimum and maximum PWM are kept on Camset, so they persist across polls and
                    ' only move outwards as new extremes arrive.
                    If PanPWM > Camset.MaxPanPWM Then
                        Camset.MaxPanPWM = PanPWM
                    End If

                    If TiltPWM < Camset.MinTiltPWM Then
                        Camset.MinTiltPWM = TiltPWM
                    End If

                    If TiltPWM > Camset.MaxTiltPWM Then
                        Camset.MaxTiltPWM = TiltPWM
                    End If

                    ' PotTestReading and PWMCount both step by one per good reply. The averages
                    ' are recomputed from the running totals each time, so PWM readings of 100
                    ' then 120 give an average of 110 after the second.
                    Camset.PotTestReading += 1

                    Camset.PWMCount += 1
                    Camset.PanPWMTotal += PanPWM
                    Camset.TiltPWMTotal += TiltPWM

                    Camset.AveragePanPWM = (Camset.PanPWMTotal / Camset.PWMCount)

                    Camset.AverageTiltPWM = (Camset.TiltPWMTotal / Camset.PWMCount)


                    ' Format with an empty format string shows the plain number.
                    MotorTestMain.PanPosLabel.Text = Format((PanPos), "")
                    MotorTestMain.PanPWMLabel.Text = Format((PanPWM), "")
                    MotorTestMain.PanSpeedLabel.Text = Format((PanSpeed), "")
                    MotorTestMain.TiltPosLabel.Text = Format((TiltPos), "")
                    MotorTestMain.TiltPWMLabel.Text = Format((TiltPWM), "")
                    MotorTestMain.TiltSpeedLabel.Text = Format((TiltSpeed), "")

                    MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                    MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                    MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")

                    MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                    MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                    MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")


                    MotorTestMain.PSULevelLabel.Text = Format((PSULevel), "0.00") & " V"

                    ' The same values go to the XML log and to the graph; the log is indexed by
                    ' PWMCount and the graph by PotTestReading.
                    MotorTestMain.WritePotTestToXML(Camset.PWMCount, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                    MotorTestMain.PlotGraph(Camset.PotTestReading, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                Else      'if no response

                    'if response not rceived, then wait for a second to clear buffer
                    Camset.Delay(1000)
                    ' Discards anything that arrived during the one-second pause, so the next poll
                    ' starts from an empty buffer.
                    Response = ""

                End If

            ' Cases 1 to 9 each perform one action and reset the state to 0. The motion cases take
            ' their speed percentage from MotorTestSpeedTrackBar, and cases 6 to 9 learn or recall
            ' presets 1 and 2.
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
    ''' Called once per received byte. It assembles either a boot text line or a framed reply into
    ''' Response, using LF as the frame start and the length field to detect the end of a reply.
    ''' Completed replies are signalled through ResponseSaved for WaitForResponse, and boot lines
    ''' are written to Camset.BootMessage.
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

        'this function diverts the byte received to the response
        'by looking for the end LF byte

        'Response holds the ascii of the response, there is no start or end byte
        'multiple message response are not included

        'Ok. If message type is 0 and previous byte was 10 and receive is 13 then first byte is 13 - boot message
        'if message type is 0 and previous byte is 10 and receive is not 13 then message type is 2 and response byte 1 is previous and response byte 2 is incoming.
        'when string hits 5th char then set response length

        Dim CommsID As Integer
        Dim Count As Integer
        Dim TempAddress As String

        ' CommsID and TempAddress only matter when a boot line is being finished below.
        CommsID = 0
        TempAddress = ""

        ' Every byte is handed, as hex text, to Communications.Receive before any framing
        ' decision, so bytes that the framing later discards are still passed on.
        Communications.Receive(CharToHex(Receive))

        'look for end LF

        If Receive = 10 Then

            ' An LF ends whatever frame was in progress. Only a boot line is acted on here; a
            ' reply that was already saved has to be read by the waiting caller before this point.
            If MessageType = 1 Then

                'if message is a boot message, then look for ID number
                CommsID = InStr(Response, "ID is:")

                ' InStr gives the position of the "I". The six characters of "ID is:" end at
                ' CommsID + 5, so the loop reads the three characters after the colon and keeps
                ' only digits; for example "ID is: 12" yields "12".
                If CommsID > 0 Then

                    'extract address from boot message

                    For Count = 1 To 3

                        If Mid(Response, CommsID + 5 + Count, 1) Like "[0-9]" Then

                            TempAddress = TempAddress + Mid(Response, CommsID + 5 + Count, 1)

                        End If

                    Next

                    ' When an ID line is found the boot text box is cleared first, so it then
                    ' shows that line followed by any boot lines after it, and CurrentAddress,
                    ' which Send reads, takes the extracted number.
                    Camset.BootMessage.Text = ""
                    Camset.CurrentAddress.Text = TempAddress

                End If

                ' Each finished boot line is appended with a line break, whether or not it held an
                ' ID.
                Camset.BootMessage.Text = Camset.BootMessage.Text + Response & vbCrLf

            End If

            'reset all
            Response = ""
            ' A reply is only held until the next LF arrives, because this reset clears Response
            ' and ResponseSaved together.
            ResponseSaved = False
            MessageType = 0

        End If

        ' message type 0 = no message
        ' message type 1 = boot up message
        ' message type 2 = response

        If MessageType = 0 And PreviousByte = 10 Then

            ' An LF followed by CR starts a boot line. An LF followed by anything else starts a
            ' reply, and that second byte is already part of it.
            If Receive = 13 Then

                ' if we get a cr then this is a boot message
                MessageType = 1
                ReceiveCount = 0
                Exit Sub

            Else

                ' if we don't get a CR then this is a Response
                ' this is saved in response stream
                MessageType = 2
                ' Response begins with the LF itself, so ReceiveCount equals Len(Response) and the
                ' length field lands at positions 4 and 5, the pair read when ReceiveCount reaches
                ' 5.
                Response = Chr(PreviousByte) & Chr(Receive)
                ReceiveCount = 2
                Exit Sub

            End If

        Else

            If MessageType = 1 Then

                ' Only bytes from 32 to 127 are kept in a boot line, although ReceiveCount still
                ' counts every byte.
                If (Receive >= 32 And Receive <= 127) Then

                    'boot message
                    Response = Response & Chr(Receive)

                End If

                ReceiveCount = ReceiveCount + 1

            End If

            'means that messae type is Response
            If MessageType = 2 Then

                Response = Response & Chr(Receive)
                ReceiveCount = ReceiveCount + 1

                ' At the fifth character PreviousByte and Receive hold the length pair. For
                ' example "0C" makes the reply complete at its twelfth character, counting the
                ' leading LF.
                If ReceiveCount = 5 Then
                    ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                End If

                ' Once saved, the frame stays in Response until WaitForResponse clears it or the
                ' next LF resets it. Bytes that arrive after completion but before an LF are still
                ' appended.
                If ReceiveCount = ResponseLength Then

                    ResponseSaved = True

                    'debug

                    Camset.ReceiveStatusLabel.Text = "Receive :: "

                    ' Writes every character of the completed reply to ReceiveStatusLabel as hex
                    ' text, separated by commas.
                    For Count = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, Count, 1))) & ","
                    Next

                End If

            End If

        End If

        ' Both frame-start branches exit before this line, leaving PreviousByte at 10 for one more
        ' byte. That is harmless because MessageType is then non-zero, and by the fifth character
        ' PreviousByte holds the fourth again.
        PreviousByte = Receive

    End Sub

    'this function determines whether the current Command String has a valid checksum.
    'returns result

    Public Function CheckCS(ByVal Command As String) As Boolean

        ' Response keeps its leading LF, and Send's XOR also starts at the LF, so passing Response
        ' here covers the same characters Send's checksum covered.
        Dim CommandCheckSum As Byte
        Dim Count As Byte

        CommandCheckSum = 0

        ' XORs every character except the last. For example, if they combine to 37 the frame
        ' passes only when its last character is Chr(165).
        For Count = 1 To Len(Command) - 1
            CommandCheckSum = CommandCheckSum Xor Asc(Mid(Command, Count, 1))
        Next

        ' This is the same +128 rule that Send uses. The sum is compared with the final character
        ' as an Integer, so a frame whose XOR is 128 or more never matches.
        If CommandCheckSum + 128 = Asc(Mid(Command, Len(Command), 1)) Then

            CheckCS = True

        Else

            CheckCS = False

        End If

    End Function

    'this function waits for a camera to send feedback
    'returns true if ResponseSaved has been set within WaitmS.
    'in two wire mode it only runs a short delay

    Public Function WaitForResponse(ByVal WaitmS As Integer) As Boolean

        ' Timer is in seconds and WaitmS is in milliseconds, so the limit is WaitmS / 1000 seconds
        ' elapsed since StartTime.
        Dim StartTime As Double

        ' Two modes: with a reply channel it waits for ResponseSaved up to WaitmS, and in two-wire
        ' mode it only pauses.
        If CamsetSettings.TwoWire.Checked = False Then

            ' Clearing here means a caller must send first and read Response only after this
            ' returns True; anything already in Response from earlier traffic is lost.
            ResponseSaved = False
            Response = ""
            StartTime = DateAndTime.Timer

            ' Timer counts seconds since midnight. Adding 86400 and taking Mod 86400 keeps the
            ' elapsed time right across midnight: a start of 86399.9 and a reading of 0.1 give 0.2
            ' seconds.
            Do Until ResponseSaved = True Or ((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= (WaitmS / 1000)

                ' DoEvents lets queued window messages run while the loop spins, including any
                ' handler that calls CancelCommsTest.
                Application.DoEvents()

            Loop

            ' True only if ReceiveData completed a frame before the time limit, so False covers
            ' both silence and a partial reply.
            WaitForResponse = ResponseSaved

        Else

            'run a delay
            StartTime = DateAndTime.Timer

            ' Two-wire mode only pauses 50 ms and leaves the result at its default False, so every
            ' caller that tests the result skips its reply parsing in that mode.
            Do Until ((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= 0.05

                Application.DoEvents()

            Loop

        End If

    End Function

    'These functions control speed controls and direction and pre-sets.
    'pre-sets are stored on the camera
    'Control codes are automatically generated.

    Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

        ' Only stores the request; PotTest acts on it at its next call.
        PotTestControl = Control

    End Sub

    Public Function MaxPreset() As Integer Implements Control.MaxPreset

        ' The literal 64, the same as MaxPresetNo. The reserved feature numbers such as 98, 99 and
        ' 178 to 255 lie above it.
        MaxPreset = 64

    End Function

    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

        ' "L" plus the preset number in hex recalls a preset; LearnPreset uses "M" in the same
        ' layout.
        Data = "L" & CharToHex(Preset)

        Send(Data)

        ' In two-wire mode the wait is skipped outright, so there is not even WaitForResponse's 50
        ' ms pause before the next command.
        If CamsetSettings.TwoWire.Checked = False Then
            WaitForResponse(Camset.DefaultWait)
        End If

    End Sub

    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset


        ' Also the carrier for most feature switches below, which pass reserved numbers here
        ' instead of position presets.
        Data = "M" & CharToHex(Preset)

        Send(Data)

        If CamsetSettings.TwoWire.Checked = False Then
            WaitForResponse(Camset.DefaultWait)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds and sends the complete manual-control frame from the stored flags, AuxQuickStart's
    ''' current settings and the stored speeds: "G", three flag bytes, then pan speed and tilt
    ''' speed. Every motion and aux method funnels through here, so the frame always carries the
    ''' whole state rather than just the change.
    ''' </summary>
    Public Sub ManualControl()

        Dim Temp As Integer

        ' body pan up down left right
        ' This flag bit should be zero when camera rotate to tilt up.
        ' This flag bit should be one when camera rotate to tilt down
        ' This flag bit should be zero when camera rotate to pan left

        Data = "G"

        ' First flag byte: 1 pan right, 2 pan on, 4 tilt down, 8 tilt on, 16 zoom out, 32 zoom on,
        ' 64 focus far, 128 focus on. For example, Down followed by Right leaves all four pan and
        ' tilt bits set, giving 1 + 2 + 4 + 8 = 15.
        Temp = 0

        If PanRight Then
            Temp = Temp + 1
        End If

        If PanOn Then
            Temp = Temp + 2
        End If

        If TiltDown Then
            Temp = Temp + 4
        End If

        If TiltOn Then
            Temp = Temp + 8
        End If

        If ZoomOutBit Then
            Temp = Temp + 16
        End If

        If ZoomOn Then
            Temp = Temp + 32
        End If

        If FocusFarBit Then
            Temp = Temp + 64
        End If

        If FocusOn Then
            Temp = Temp + 128
        End If

        Data = Data & CharToHex(Temp)

        ' Second flag byte: 1 when AutoPanCheck is ticked, 2 when SlowZoomCheck is not ticked, and
        ' the iris bits below.
        Temp = 0

        If AuxQuickStart.AutoPanCheck.Checked Then
            Temp = Temp + 1
        End If

        If AuxQuickStart.SlowZoomCheck.Checked = False Then

            Temp = Temp + 2

        End If

        ' This flag bit means Auto Iris and its status.

        If AuxQuickStart.AutoIrisRadio.Checked Then


            ' Auto iris sends both iris bits (48) whatever StopIris holds. In manual mode 16 means
            ' close and 32 means open, and nothing is added while StopIris is True.
            Temp = Temp + 16 + 32

        Else

            If StopIris = False Then

                If CloseIris Then

                    Temp = Temp + 16

                Else

                    Temp = Temp + 32

                End If

            End If

            ' This flag bit mean Iris open/or Iris close.

        End If


        Data = Data & CharToHex(Temp)

        ' Third flag byte from the form: 1 manual focus, 2 digital zoom, 4 manual iris, 8 and 16
        ' together for IR, 32 washer, 64 wiper, 128 PTZ scale.
        Temp = 0

        If AuxQuickStart.ManualFocusRadio.Checked Then
            Temp = Temp + 1

        End If

        If AuxQuickStart.DZCheck.Checked Then
            Temp = Temp + 2
        End If

        If AuxQuickStart.ManualIrisRadio.Checked Then
            Temp = Temp + 4
        End If

        If AuxQuickStart.IRCheck.Checked Then
            Temp = Temp + 8 + 16
        End If

        If AuxQuickStart.WasherCheck.Checked Then
            Temp = Temp + 32
        End If

        If AuxQuickStart.WiperCheck.Checked Then
            Temp = Temp + 64
        End If

        If AuxQuickStart.PTZScaleCheck.Checked Then
            Temp = Temp + 128
        End If


        Data = Data & CharToHex(Temp)

        'pan speed and then tilt speed are the last two bytes

        If PanOn Then
            ' Only an axis whose on flag is set gets its scaled speed; an idle axis sends "00",
            ' while ScaleSpeed never returns less than 1 for a moving one.
            Data = Data & CharToHex(ScaleSpeed(PanSpeed))
        Else
            Data = Data & "00"
        End If

        If TiltOn Then
            Data = Data & CharToHex(ScaleSpeed(TiltSpeed))
        Else
            Data = Data & "00"
        End If


        ' The wait below uses the same two-wire rule as GotoPreset and LearnPreset.
        Send(Data)

        If CamsetSettings.TwoWire.Checked = False Then
            WaitForResponse(Camset.DefaultWait)
        End If

    End Sub

    ''' <summary>
    ''' Converts a 0 to 100 percentage to the 1 to 255 speed range.
    ''' </summary>
    Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

        Dim ScaledSpeed As Integer

        ' Assigning the Double to an Integer rounds to the nearest whole number with ties to even:
        ' 50 gives 127.5 and so 128, 10 gives 25.5 and so 26, and 100 gives 255.
        ScaledSpeed = 2.55 * SpeedPercent

        ' Zero or negative percentages become 1, so an axis that is switched on always carries a
        ' non-zero speed.
        If ScaledSpeed < 1 Then
            ScaledSpeed = 1
        End If

        ' Values above 100 percent are clamped to 255, the same as MaxSpeed.
        If ScaledSpeed > 255 Then
            ScaledSpeed = 255
        End If

        ScaleSpeed = ScaledSpeed

    End Function

    ''' <summary>
    ''' Frames a command and transmits it: LF, the current address, a length, one wiring-mode digit,
    ''' the command text, then a checksum character. The Data parameter hides the class field, so
    ''' the framing never alters the field that the EEPROM routines resend on retries.
    ''' </summary>
    Public Sub Send(ByVal Data As String)

        Dim Count As Integer
        Dim MICAddress As String
        Dim IntCommsDirection As Integer
        Dim ByteLength As String
        Dim CheckSum As Integer

        ' The address is re-read from CurrentAddress.Text on every send, which is how DetectMics
        ' and the boot-message handler redirect traffic; text Val cannot read as a number gives
        ' address 0.
        MICAddress = CharToHex(Val(Camset.CurrentAddress.Text))
        ' The +7 covers the framing added below: the LF, the address and length hex pairs, the
        ' direction digit and the checksum character. ReceiveData uses the same rule to know when
        ' a reply is complete.
        ByteLength = CharToHex(Len(Data) + 7)

        'FV MIC 400 Proprietory Specific Bytes

        'length = length of this command (bytes) + 7
        'direction: 6 = four wire, 4 = half duplex, 2 = two wire

        If CamsetSettings.FourWire.Checked Then
            IntCommsDirection = 6
        End If
        If CamsetSettings.HalfDuplex.Checked Then
            IntCommsDirection = 4
        End If
        If CamsetSettings.TwoWire.Checked Then
            IntCommsDirection = 2
        End If


        'Put all commands into a string then place it in the output buffer
        'Message begins with a LF and finishes with the checksum

        Data = Chr(10) & MICAddress & ByteLength & Format((IntCommsDirection), "") & Data

        ' The XOR runs over the whole frame including the leading LF, which CheckCS mirrors on
        ' replies.
        CheckSum = 0

        For Count = 1 To Len(Data)
            CheckSum = CheckSum Xor (Asc(Mid(Data, Count, 1)))
        Next

        ' The checksum character is the XOR plus 128, so an XOR of 21 is sent as Chr(149).
        Data = Data & Chr(CheckSum + 128)


        ' Transmit gets the finished frame; this class does no retransmission of its own.
        Communications.Transmit(Data)

    End Sub

    ''' <summary>
    ''' Sets tilt on and upward with the new speed, leaving pan, zoom and focus bits as they were,
    ''' so a pan already running keeps going.
    ''' </summary>
    Public Sub Up(ByVal Speed As Integer) Implements Control.Up

        TiltOn = True
        TiltDown = False
        TiltSpeed = Speed
        ManualControl()

    End Sub

    ''' <summary>
    ''' Same as Up with the tilt-down bit set, giving 4 + 8 = 12 in the first flag byte when nothing
    ''' else is moving.
    ''' </summary>
    Public Sub Down(ByVal Speed As Integer) Implements Control.Down

        TiltOn = True
        TiltDown = True
        TiltSpeed = Speed
        ManualControl()

    End Sub

    ''' <summary>
    ''' Starts pan to the left at the given speed; tilt, zoom and focus state are resent unchanged.
    ''' </summary>
    Public Sub Left(ByVal Speed As Integer) Implements Control.Left

        PanOn = True
        PanRight = False
        PanSpeed = Speed
        ManualControl()

    End Sub

    ''' <summary>
    ''' Same as Left with the pan-right bit set, so pan alone gives 1 + 2 = 3 in the first flag
    ''' byte.
    ''' </summary>
    Public Sub Right(ByVal Speed As Integer) Implements Control.Right

        PanOn = True
        PanRight = True
        PanSpeed = Speed
        ManualControl()

    End Sub

    ''' <summary>
    ''' Clears the four on bits and stops the iris. Direction bits and stored speeds remain, so
    ''' after Down then StopMic the first flag byte is 4 rather than 0, and both speed fields go out
    ''' as "00".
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
    ''' Zoom stays on until StopMic; ZoomOutBit picks the direction that ManualControl sends as the
    ''' 16 bit.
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
    ''' Focus runs until StopMic clears FocusOn; FocusFarBit becomes the 64 bit.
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
    ''' Clears StopIris so ManualControl adds the open bit (32), unless AutoIrisRadio is checked, in
    ''' which case both iris bits are sent anyway.
    ''' </summary>
    Public Sub IrisOpen() Implements Control.IrisOpen

        StopIris = False
        CloseIris = False
        ManualControl()

    End Sub

    ''' <summary>
    ''' As IrisOpen but with the close bit (16); the iris keeps moving until StopMic sets StopIris
    ''' again.
    ''' </summary>
    Public Sub IrisClose() Implements Control.IrisClose

        StopIris = False
        CloseIris = True
        ManualControl()

    End Sub

    ''' <summary>
    ''' This and the following aux methods only resend ManualControl. The mode or switch they name
    ''' is read from AuxQuickStart's controls, so the form must already show the new state when they
    ''' are called.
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
    ''' The wiper bit (64) comes from WiperCheck when ManualControl builds the third flag byte.
    ''' </summary>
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

    ''' <summary>
    ''' The auto pan bit (1) of the second flag byte comes from AutoPanCheck.
    ''' </summary>
    Public Sub AutoPan() Implements Control.AutoPan

        ManualControl()

    End Sub

    '---------------------------------------------
    'STATIC CONTROL FUNCTIONS

    Public Sub PanReverseOn() Implements Control.PanReverseOn

        ' From here on each On/Off setting is sent as LearnPreset with a reserved number, so it
        ' shares LearnPreset's "M" layout and its two-wire handling.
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

        ' Enable and disable use separate reserved numbers, 210 and 209, rather than one number
        ' with a flag.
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
    ''' Passes a fixed "r" command straight through Send and does not wait for a reply, unlike the
    ''' preset-based switches.
    ''' </summary>
    Public Sub CameraPowerOn() Implements Control.CameraPowerOn

        '81010400 02FF

        Data = "r8101040002FF"

        Send(Data)

    End Sub

    ''' <summary>
    ''' Differs from CameraPowerOn only in the fixed command text; no reply is awaited.
    ''' </summary>
    Public Sub CameraPowerOff() Implements Control.CameraPowerOff

        '81010400 03FF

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
    ''' Reads six statistics one at a time, each with its own query and wait, and writes them to the
    ''' TemperatureTimers labels. A missed reply leaves that label unchanged and the loop moves on.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity

        Dim StatNo As Byte

        For StatNo = 0 To 5

            ' Hex(StatNo) gives one digit for 0 to 5, so the queries are "~00" to "~05".
            Data = "~0" & Hex(StatNo)
            Send(Data)

            If WaitForResponse(Camset.DefaultWait) Then

                Select Case StatNo
                    Case 0

                        ' The four hex digits at positions 8-11 are tenths offset by 40: "02BC" is
                        ' 700, giving 70 - 40 = 30.
                        TemperatureTimers.CurrentTempLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10) - 40

                    Case 1

                        TemperatureTimers.MaxTempLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10) - 40

                    Case 2
                        TemperatureTimers.MinTempLabel.Text = (Val("&H" & Mid(Response, 8, 4)) / 10) - 40
                    Case 3

                        ' Humidity readings are plain tenths: "01F4" is 500, shown as 50.
                        TemperatureTimers.CurrentHumidityLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10
                    Case 4

                        TemperatureTimers.MaxHumidityLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10
                    Case 5

                        TemperatureTimers.MinHumidityLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10

                End Select

            End If

        Next

    End Sub

    ''' <summary>
    ''' Reads the seven running-time counters with stat numbers 7 to 13 and splits each into weeks,
    ''' days, hours, minutes and seconds on the TemperatureTimers form.
    ''' </summary>
    Public Sub GetTimers() Implements Control.GetTimers

        Dim StatNo As Byte

        For StatNo = 7 To 13

            ' Hex gives A to D for 10 to 13, so the queries run "~07" to "~0D".
            Data = "~0" & Hex(StatNo)
            Send(Data)

            If WaitForResponse(Camset.DefaultWait) Then

                Select Case StatNo
                    Case 7

                        ' The four digits at 8-11 are divided by 7 for the W label and the
                        ' remainder goes to D: "0010" (16) shows 02 and 02. Hours, minutes and
                        ' seconds are single hex pairs at 12, 14 and 16, and "0#" pads each to two
                        ' digits.
                        TemperatureTimers.SinceBuiltW.Text = Format((Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                        TemperatureTimers.SinceBuiltD.Text = Format((Val("&H" & Mid(Response, 8, 4)) Mod 7), "0#")
                        TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")

                    Case 8

                        TemperatureTimers.OnTourW.Text = Format((Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                        TemperatureTimers.OnTourD.Text = Format((Val("&H" & Mid(Response, 8, 4)) Mod 7), "0#")
                        TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")

                    Case 9

                        TemperatureTimers.PanningW.Text = Format((Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                        TemperatureTimers.PanningD.Text = Format((Val("&H" & Mid(Response, 8, 4)) Mod 7), "0#")
                        TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")

                    Case 10

                        TemperatureTimers.TiltingW.Text = Format((Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                        TemperatureTimers.TiltingD.Text = Format((Val("&H" & Mid(Response, 8, 4)) Mod 7), "0#")
                        TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")

                    Case 11

                        TemperatureTimers.StationaryW.Text = Format((Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                        TemperatureTimers.StationaryD.Text = Format((Val("&H" & Mid(Response, 8, 4)) Mod 7), "0#")
                        TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")

                    Case 12

                        TemperatureTimers.WipingW.Text = Format((Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                        TemperatureTimers.WipingD.Text = Format((Val("&H" & Mid(Response, 8, 4)) Mod 7), "0#")
                        TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")

                    Case 13

                        TemperatureTimers.IRW.Text = Format((Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                        TemperatureTimers.IRD.Text = Format((Val("&H" & Mid(Response, 8, 4)) Mod 7), "0#")
                        TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                        TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                        TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")

                End Select

            End If

        Next

    End Sub

    ''' <summary>
    ''' Uses stat number 6, the one GetTempHumidity and GetTimers skip; no reply is awaited.
    ''' </summary>
    Public Sub ClearStatistics() Implements Control.ClearStatistics

        Data = "~06"
        Send(Data)

    End Sub

    ''' <summary>
    ''' Only digits are accepted; each is sent as the hex of its character code, so "123" becomes
    ''' "[00313233". The first non-digit aborts with a message before anything is sent.
    ''' </summary>
    Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

        Dim ByteNumber As Byte
        Data = "[00"

        For ByteNumber = 1 To Len(Serial)

            If Mid(Serial, ByteNumber, 1) Like "[0-9]" Then

                Data = Data & Hex(Asc(Mid(Serial, ByteNumber, 1)))

            Else

                MsgBox("Invalid Serial Number", MsgBoxStyle.OkOnly, "Error")
                Exit Sub

            End If

        Next

        Send(Data)

    End Sub

    Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        Dim ByteNumber As Byte

        ' Cleared before the query so a missed reply leaves the box empty rather than showing a
        ' stale number.
        SettingsSerialNumber.SerialNoText.Text = Nothing

        Data = "[01"
        Send(Data)

        If WaitForResponse(Camset.DefaultWait) Then

            '9 numbers returned in response

            For ByteNumber = 0 To 8

                ' Nine hex pairs from position 8 are each turned back into a character, so "31"
                ' appends "1".
                SettingsSerialNumber.SerialNoText.AppendText(Chr(Val("&H" & Mid(Response, 8 + (ByteNumber * 2), 2))))

            Next


        End If

    End Sub

    ''' <summary>
    ''' AlarmNo 1 maps to 50 and 8 to 57, as the existing comment's rule gives.
    ''' </summary>
    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos

        'command = 50 + AlarmNo - 1 i.e 50 = 1

        LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)

    End Sub

    ''' <summary>
    ''' Unlike the preset-based switches, this always calls WaitForResponse, which in two-wire mode
    ''' becomes the 50 ms pause.
    ''' </summary>
    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

        'Command is -01XX where XX is the hex shutter speed value

        Data = "-01" & CharToHex(ShutterSpeed)
        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    ''' <summary>
    ''' Same "-" command family as SetupIntShutter, with 02 in place of 01 and the gain byte in hex.
    ''' </summary>
    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

        'command is -02XX where XX is the hex gain value

        Data = "-02" & CharToHex(Gain)
        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub LearnWashPos() Implements Control.LearnWashPos


        LearnPreset(WASHWIPE_PRESET)

    End Sub

    Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos

        LearnPreset(AUTO_ALARM_GOTO_PRESET)

    End Sub

    ''' <summary>
    ''' Reserved number 98 goes through LearnPreset, so the "M" command carries it like any other
    ''' preset.
    ''' </summary>
    Public Sub FindEndStops() Implements Control.FindEndStops

        LearnPreset(FIND_END_STOPS)

    End Sub

    ''' <summary>
    ''' Reserved number 99 goes through LearnPreset; the boot text that follows is captured by
    ''' ReceiveData's boot-line path when it begins with LF and CR.
    ''' </summary>
    Public Sub ShowBootMessage() Implements Control.ShowBootMessage

        LearnPreset(SHOW_STARTUP_MESS)

    End Sub

    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

        'sets the alarm relay control without needing to load the preset

        Data = "u" & CharToHex(RelayData)
        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub RecalibrateNow() Implements Control.RecalibrateNow

        'manual lens recalibration

        Data = "r8101041901FF"
        Send(Data)
        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

        'this function sets the automatic inactivity delay and recal period

        'the inactivity delay is the number of hours of inactivity before a recal begins
        'the period is the number of hours between recalibration

        Data = "!" & CharToHex(Inactivity) & CharToHex(Period)

        Send(Data)
        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub SSTopLeft() Implements Control.SSTopLeft

        ' The two soft-limit corners and the two non-dwell corners each use their own reserved
        ' number, 200 to 203.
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

    Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn


        ' Masks on and off map to the replace-all and uncover-all numbers rather than to a
        ' dedicated on/off pair.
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

    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

        ' Two arbitrary bytes after "A"; the PrivacyConfiguration methods build their settings
        ' from pairs of these calls.
        Data = "A" & CharToHex(Byte1) & CharToHex(Byte2)

        Send(Data)
        WaitForResponse(Camset.DefaultWait)

    End Sub

    ''' <summary>
    ''' Builds a "y" caption command: caption type, a row and column position, a colour code, then
    ''' the caption converted to the unit's character codes and padded with 1B.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

        'global caption = 0 - up to 24 characters
        'camera caption = 1 - up to 12 characters
        'preset caption = 2 - up to 24 characters
        'preset action caption = 3 - up to 20 characters
        'tamper caption = 4 - up to 12 characters

        'command is y followed by caption type, location, colour and caption text
        'Caption colour (00 white, 01 yellow,02 purple, 03 red, 04 cyan, 05 green 06 blue)
        'Character codes are
        '    A-Z = 00 to 19
        '    1-9 = 1E to 26
        '    space = 1B
        '    0 = 27
        '   - = 4F
        '   / = 4E
        '   . = 4C
        '   , = 4D
        '   : = 4A
        '   ' = 4B
        '   ? = 1C
        '   ! = 1D
        '   & = 1A

        'the mic has to remove the existing caption from the screen, so
        'the rest of the caption is padded with 1B

        Dim CommType As String
        Dim CommLocation As String
        Dim CommAction As String
        Dim CommDirection As String
        Dim ByteCount As Byte
        Dim MICCaption As String
        Dim Padding1 As String
        Dim Padding2 As String
        ' CommType is the caption type in hex, 0 to 4 according to the list above.
        CommType = CharToHex(CaptionType)

        CommLocation = "0000"
        CommDirection = "00"
        CommAction = "00"
        ' The middle column is 12 minus half the caption length and the right column is 24 minus
        ' the length, so "CAMERA" (6 characters) gives columns 9 and 18.
        Padding1 = CharToHex(12 - (Len(Caption) / 2))
        Padding2 = CharToHex(24 - Len(Caption))

        ' Each location radio overwrites CommLocation, so the last checked one wins; with none
        ' checked it stays "0000". Rows are "00", "05" and "0A" for top, centre and bottom.
        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Then CommLocation = "0000"
        If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Then CommLocation = "00" & Padding1
        If SettingsCaptions.CaptionLocationTopRightRadio.Checked Then CommLocation = "00" & Padding2

        If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Then CommLocation = "0500"
        If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Then CommLocation = "05" & Padding1
        If SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then CommLocation = "05" & Padding2

        If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then CommLocation = "0A00"
        If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then CommLocation = "0A" & Padding1
        If SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then CommLocation = "0A" & Padding2

        ' The colour code travels in CommDirection, defaulting to "00" when no colour radio is
        ' checked.
        If SettingsCaptions.CaptionColourWhiteRadio.Checked Then CommDirection = "00"
        If SettingsCaptions.CaptionColourYellowRadio.Checked Then CommDirection = "01"
        If SettingsCaptions.CaptionColourPurpleRadio.Checked Then CommDirection = "02"
        If SettingsCaptions.CaptionColourRedRadio.Checked Then CommDirection = "03"
        If SettingsCaptions.CaptionColourCyanRadio.Checked Then CommDirection = "04"
        If SettingsCaptions.CaptionColourGreenRadio.Checked Then CommDirection = "05"
        If SettingsCaptions.CaptionColourBlueRadio.Checked Then CommDirection = "06"


        'look up table for convert caption string to mic codes

        For ByteCount = 1 To Len(Caption)

            If Mid(Caption, ByteCount, 1) Like "[A-Z]" Then
                ' Subtracting 65 maps A to 00 and Z to 19 hex, the table above.
                MICCaption = MICCaption + CharToHex(Asc(Mid(Caption, ByteCount, 1)) - 65)
            ElseIf Mid(Caption, ByteCount, 1) Like "[1-9]" Then
                ' Subtracting 19 maps "1" (49) to 1E and "9" (57) to 26.
                MICCaption = MICCaption + CharToHex(Asc(Mid(Caption, ByteCount, 1)) - 19)
            Else
                Select Case Mid(Caption, ByteCount, 1)
                    Case "0"
                        MICCaption = MICCaption & "27"
                    Case " "
                        MICCaption = MICCaption & "1B"
                    Case "-"
                        MICCaption = MICCaption & "4F"
                    Case "/"
                        MICCaption = MICCaption & "4E"
                    Case "."
                        MICCaption = MICCaption & "4C"
                    Case ","
                        MICCaption = MICCaption & "4D"
                    Case ":"
                        MICCaption = MICCaption & "4A"
                    Case "'"
                        MICCaption = MICCaption & "4B"
                    Case "?"
                        MICCaption = MICCaption & "1C"
                    Case "!"
                        MICCaption = MICCaption & "1D"
                    Case "&"
                        MICCaption = MICCaption & "1A"
                    ' Any character without an entry, including those the Like patterns above do
                    ' not match, is shown as a space code.
                    Case Else
                        MICCaption = MICCaption & "1B"
                End Select

            End If

        Next
        'now pad out the remainder of the string with 1B hex
        For ByteCount = (Len(MICCaption) / 2) To 20

            ' The loop runs from the current code count up to 20, so a caption of up to 20
            ' characters always ends as 21 codes: "CAMERA" has 6 codes and gains 15 padding codes.
            MICCaption = MICCaption & "1B"

        Next

        ' The caption command is sent without waiting for a reply.
        Data = "y" & CommType & CommLocation & CommDirection & MICCaption
        Send(Data)

    End Sub

    Public Sub ToggleCaptions() Implements Control.ToggleCaptions

        ' Fixed "q" command; ToggleCaptionMode and SetMicComms use the same letter with different
        ' values and none of them wait.
        Data = "q20"
        Send(Data)

    End Sub

    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

        Data = "q04"
        Send(Data)

    End Sub

    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

        ' Sector number, start and end each go out as one hex byte after "B".
        Data = "B" & CharToHex(SectorNo)
        Data = Data & CharToHex(SectorStart)
        Data = Data & CharToHex(SectorEnd)

        Send(Data)

    End Sub

    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

        ' Fixed "r" command like CameraPowerOn; the OSD-off version differs only in the command
        ' text.
        Data = "r8101041502FF"
        Send(Data)

    End Sub

    Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

        Data = "r8101041503FF"
        Send(Data)


    End Sub

    ''' <summary>
    ''' Sends nothing; SetupForm disables AuxQuickStart.MenuButton for this unit.
    ''' </summary>
    Public Sub DisplayMenu() Implements Control.DisplayMenu


    End Sub

    Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis


    End Sub

    ''' <summary>
    ''' Sends the "Y" query Reps times and tallies checksum passes, checksum failures and timeouts,
    ''' rewriting the result text after every repetition.
    ''' </summary>
    Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms

        'used to test mic comms by repitition
        'tests with feedback

        Dim Retries As Integer
        Dim Count As Integer
        Dim TimeOut As Integer
        Dim Pass As Integer
        Dim WaitmS As Integer

        Retries = 0
        Pass = 0
        WaitmS = 9
        TestCancelled = False


        For Count = 1 To Reps

            ' TestCancelled is checked before each repetition; after a cancel the loop still
            ' counts through Reps but sends nothing more.
            If TestCancelled = False Then

                Data = "Y"

                Send(Data)

                If WaitForResponse(Camset.DefaultWait) Then

                    ' A reply only counts as a pass if CheckCS accepts it; a wrong checksum is
                    ' counted as a fail rather than a timeout.
                    If CheckCS(Response) Then


                        Pass = Pass + 1


                    Else

                        Retries += 1


                    End If


                Else

                    ' An empty Response after a failed wait is a timeout; any partial text counts
                    ' as a fail.
                    If Len(Response) = 0 Then

                        TimeOut += 1

                    Else

                        Retries += 1

                    End If

                End If

                CommsTesting.CommsTestResultsText.Text = "Test :: " & Format((Count), "") & vbCrLf
                CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format((Pass), "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format((Retries), "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format((TimeOut), ""))

            End If

        Next

    End Sub

    ''' <summary>
    ''' Same tally loop as TestMicComms, but sends a fixed "G" manual-control frame instead of the
    ''' "Y" query.
    ''' </summary>
    Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms

        'transmits camera command with feedback

        Dim Retries As Integer
        Dim Count As Integer
        Dim TimeOut As Integer
        Dim Pass As Integer
        Dim WaitmS As Integer

        Retries = 0
        Pass = 0
        WaitmS = 9
        TestCancelled = False


        For Count = 1 To Reps

            If TestCancelled = False Then

                Data = "G3030000000"

                Send(Data)

                If WaitForResponse(Camset.DefaultWait) Then


                    If CheckCS(Response) Then

                        'test for 5400 or FVMIC400
                        If Mid(Response, 8, 1) = "H" Then

                            ' A checksummed reply whose eighth character is "H" is tallied under
                            ' TimeOut, not Pass.
                            TimeOut += 1

                        Else

                            Pass = Pass + 1

                        End If

                    Else

                        Retries += 1


                    End If

                Else

                    If Len(Response) = 0 Then

                        TimeOut += 1

                    Else

                        Retries += 1

                    End If

                End If

                CommsTesting.CommsTestResultsText.Text = "Test :: " & Format((Count), "") & vbCrLf
                CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format((Pass), "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format((Retries), "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format((TimeOut), ""))

            End If

        Next

    End Sub

    ''' <summary>
    ''' Same tally loop as the other tests using the "H" command, and for each good reply it also
    ''' lists the state of eight alarm inputs.
    ''' </summary>
    Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms

        'transmits alarm command with feedback

        Dim Retries As Integer
        Dim Count As Integer
        Dim TimeOut As Integer
        Dim Pass As Integer
        Dim WaitmS As Integer
        Dim AlarmByte As Byte
        Dim AlarmBitcount As Byte

        Retries = 0
        Pass = 0
        WaitmS = 20
        TestCancelled = False

        For Count = 1 To Reps

            If TestCancelled = False Then
                Data = "H"
                Send(Data)

                ' Waits a fixed 1000 ms rather than Camset.DefaultWait.
                If WaitForResponse(1000) Then

                    If CheckCS(Response) Then


                        Pass = Pass + 1

                        ' The alarm inputs are the hex pair at positions 18-19.
                        AlarmByte = Val("&H" & Mid(Response, 18, 2))

                        'now isolate the 8 bits (alarms) in the byte
                        CommsTesting.CommsTestResults2Text.Text = Nothing

                        For AlarmBitcount = 0 To 7

                            ' Bit n maps to alarm n + 1, so an alarm byte of 5 shows alarms 1 and
                            ' 3 as On and the rest Off.
                            If (AlarmByte And (2 ^ AlarmBitcount)) Then
                                CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(AlarmBitcount + 1, "") & " : On" & vbCrLf)
                            Else
                                CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(AlarmBitcount + 1, "") & " : Off" & vbCrLf)
                            End If

                        Next

                    Else

                        Retries += 1


                    End If

                Else

                    If Len(Response) = 0 Then

                        TimeOut += 1

                    Else

                        Retries += 1

                    End If

                End If


                CommsTesting.CommsTestResultsText.Text = "Test :: " & Format((Count), "") & vbCrLf
                CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format((Pass), "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format((Retries), "") & vbCrLf)
                CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format((TimeOut), ""))

            End If

        Next

    End Sub

    Public Sub CancelCommsTest() Implements Control.CancelCommsTest

        ' Only sets the flag; the test loops and DetectMics see it at their next iteration, which
        ' can happen while WaitForResponse pumps DoEvents.
        TestCancelled = True

    End Sub

    ''' <summary>
    ''' Probes addresses 1 to 254 with the "Y" query and lists each one that answers.
    ''' </summary>
    Public Sub DetectMics() Implements Control.DetectMics

        Dim Count As Integer

        TestCancelled = False


        For Count = 1 To 254

            If TestCancelled = False Then

                Data = "Y"
                ' Send reads CurrentAddress.Text for every frame, so writing it here is what
                ' addresses each probe; it is left at the last address tried.
                Camset.CurrentAddress.Text = Format((Count), "")

                Send(Data)

                If WaitForResponse(Camset.DefaultWait) Then

                    ' Shows ten characters of the reply from position 8 next to the address.
                    CommsTesting.CommsTestResults2Text.AppendText("Addr " & Format((Count), "") & " :: " & Mid(Response, 8, 10) & vbCrLf)

                End If

            End If

        Next

    End Sub

    Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

        'enable camera matrix alarm tour
        'second byte is the channel No.

        Data = "l01" & CharToHex(Alarm) & "0000"
        Send(Data)

    End Sub

    Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

        'disable camera matrix alarm tour

        Data = "l01000000"
        Send(Data)

    End Sub

    Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

        'watch specified channel, no tour

        Data = "l020000" & CharToHex(Channel)
        Send(Data)

    End Sub


    ''' <summary>
    ''' Learning the tour's reserved number selects the tour, then "T" starts it; tours 1 to 6 map
    ''' to 211 to 216.
    ''' </summary>
    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

        'start preset tour

        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)

        Data = "T"
        Send(Data)

    End Sub

    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour


    End Sub

    ''' <summary>
    ''' Selects the tour by learning its reserved number, then sends one "R" record per group of
    ''' eight steps, each with the dwell time, the record number and eight preset numbers. No reply
    ''' is awaited between records.
    ''' </summary>
    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        'DWELL TIME IS IN SECONDS
        'each record is R00 dwell record# followed by 8 preset numbers
        'preset numbers above MaxPresetNo are sent as 0

        Dim PresetRecord As Byte
        Dim ByteNumber As Byte
        Dim TourStep As Byte
        Dim TotalRecords As Byte

        '1. Learn Reset tour
        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)

        '2. Set Dwell Times
        TotalRecords = MaxPresetNo \ 8

        ' MaxPresetNo here is the parameter: 20 gives 20 \ 8 = 2, so records 0 to 2 carry steps 1
        ' to 24, and 21 to 24 go out as 0. A multiple of 8 such as 16 also sends a last record of
        ' all zeros.
        For PresetRecord = 0 To TotalRecords

            Data = "R00" & CharToHex(Dwell) & CharToHex(PresetRecord)

            For ByteNumber = 1 To 8

                ' Step numbers run on across records: record 1 covers 9 to 16.
                TourStep = ByteNumber + (PresetRecord * 8)

                If TourStep > MaxPresetNo Then
                    TourStep = 0
                End If

                Data = Data & CharToHex(TourStep)

            Next

            Send(Data)

        Next

    End Sub

    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern

    End Sub

    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

    End Sub

    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

    End Sub

    ''' <summary>
    ''' Sends "s" with the new address. Zero needs confirmation because the unit then uses its PCB
    ''' serial number, and values above 254 are forced to 1. Returns False only when the user
    ''' cancels the zero prompt.
    ''' </summary>
    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

        'Note. Setting the address to 0 changes the address to the serial number
        'Min address is 1

        Dim MsgResponse As MsgBoxResult

        ChangeAddress = False

        If NewAddress = 0 Then

            MsgResponse = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")

            If MsgResponse = MsgBoxResult.Cancel Then

                Exit Function

            End If

        End If

        If NewAddress > 254 Then

            ' The new-address box on MicSettings is corrected to match the value actually sent.
            NewAddress = 1
            MicSettings.NewAddress.Text = 1
            MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")

        End If

        Data = "s" & CharToHex(NewAddress)

        ' Sent twice with a wait between, both to the old address since CurrentAddress is not
        ' changed here; the reply is not checked.
        Send(Data)
        WaitForResponse(Camset.DefaultWait)
        Send(Data)
        ' True means the commands were sent, not that the unit accepted them.
        ChangeAddress = True

    End Function

    Public Sub ResetMic() Implements Control.ResetMic

        ' The reset and factory-default commands share the "W" letter and differ only in the value
        ' byte; neither waits for a reply.
        Data = "WFF"
        Send(Data)

    End Sub

    Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

        Data = "W80"
        Send(Data)

    End Sub

    Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

        'note. Does not change camera command

        Select Case BaudRate
            Case "Toggle 9600/4800"
                Data = "q80"
                Send(Data)
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Copies the unit's EEPROM to a text file in chunks of up to ten bytes, one "address,byte"
    ''' line per byte, with a progress bar on EEPROMCopier.
    ''' </summary>
    Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        '   ^01 xxxx yy
        '   xxxx = start address
        '   yy = length of data to be dowloaded
        '
        Dim Length As Integer
        Dim ByteCounter As Integer
        Dim CurrentLength As Integer
        Dim StartAddress As Integer
        Dim StreamWriter As IO.StreamWriter
        Dim Tries As Integer


        ' The zero request asks for the EEPROM length, read as four hex digits at positions 8-11;
        ' without a reply nothing is written.
        Data = "^000000"
        Send(Data)

        If WaitForResponse(Camset.DefaultWait) Then

            Length = Val("&H" & Mid(Response, 8, 4))
            StartAddress = 0

            EEPROMCopier.EEPROMCopierProgress.Maximum = Length
            EEPROMCopier.EEPROMCopierProgress.Value = 0

        Else

            MsgBox("Did not receive response, check comms connections", MsgBoxStyle.OkOnly, "Info")
            Exit Sub

        End If

        ' The file is opened only after the length reply arrives and is overwritten, not appended.
        ' A length of 0 leaves it empty.
        StreamWriter = New System.IO.StreamWriter(Filename, False)

        Tries = 0

        While Length > 0

            ' A chunk is built only on a fresh attempt; after a failure the same Data is resent
            ' because Tries is non-zero.
            If Tries = 0 Then

                ' Chunks are at most ten bytes, so a length of 25 is read as 10, 10 and 5 bytes
                ' from addresses 0, 10 and 20.
                If Length > 10 Then
                    CurrentLength = 10
                Else
                    CurrentLength = Length
                End If

                Data = "^01" & IntToHex(StartAddress) & CharToHex(CurrentLength)

            End If

            Send(Data)

            If WaitForResponse(500) Then

                For ByteCounter = 0 To CurrentLength - 1

                    ' Each byte of the reply is a hex pair from position 8, written after the hex
                    ' address of that byte and a comma.
                    StreamWriter.WriteLine(IntToHex(StartAddress + ByteCounter) & "," & Mid(Response, (ByteCounter * 2) + 8, 2))

                Next

                StartAddress = StartAddress + CurrentLength
                Length = Length - CurrentLength
                EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - Length
                Tries = 0


            Else

                ' After six failed attempts in a row Tries reaches 6; the file is closed and the
                ' download stops, keeping the lines already written.
                Tries = Tries + 1

                Camset.Delay(500)

                If Tries > 5 Then

                    MsgBox("Did not receive response, check comms connections", MsgBoxStyle.OkOnly, "Info")
                    StreamWriter.Close()
                    Exit Sub

                End If

            End If

        End While

        StreamWriter.Close()

    End Sub

    ''' <summary>
    ''' Writes a file in the form DownloadEEPROM produces back to the unit in chunks of up to ten
    ''' bytes, checking each line's address and requiring a "0" status in every reply.
    ''' </summary>
    Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

        '   ^02 xxxx yy data
        '   xxxx = start address
        '   yy = length of data to be uploaded
        '
        Dim Length As Integer
        Dim ByteCounter As Integer
        Dim CurrentLength As Integer
        Dim StartAddress As Integer
        Dim StreamReader As IO.StreamReader
        Dim DataStream As String
        Dim Tries As Integer


        ' First pass only counts lines to set Length and the progress maximum. The second argument
        ' turns off byte-order-mark detection.
        StreamReader = New System.IO.StreamReader(Filename, False)

        Do Until StreamReader.ReadLine = Nothing

            Length += 1

        Loop

        StreamReader.Close()

        EEPROMCopier.EEPROMCopierProgress.Maximum = Length
        EEPROMCopier.EEPROMCopierProgress.Value = 0

        ' The file is reopened so the second pass reads from the first line.
        StreamReader = New System.IO.StreamReader(Filename, False)

        Tries = 0
        StartAddress = 0

        While Length > 0

            If Tries = 0 Then

                If Length > 10 Then
                    CurrentLength = 10
                Else
                    CurrentLength = Length
                End If

                Data = "^02" & IntToHex(StartAddress) & CharToHex(CurrentLength)

                ' Lines are read only while a chunk is built, so retries resend the same chunk
                ' without reading further.
                For ByteCounter = 0 To CurrentLength - 1

                    DataStream = StreamReader.ReadLine

                    ' Each line must hold a four-digit hex address at columns 1-4 that matches the
                    ' next expected address, and the byte at columns 6-7; the first mismatch
                    ' aborts before that chunk is sent.
                    If StartAddress + ByteCounter = Val("&H" & Mid(DataStream, 1, 4)) Then

                        Data = Data & Mid(DataStream, 6, 2)

                    Else

                        MsgBox("File Contains Errors", MsgBoxStyle.OkOnly, "Error")
                        StreamReader.Close()
                        Exit Sub

                    End If

                Next

            End If

            Send(Data)

            If WaitForResponse(500) Then

                ' A "0" at position 8 of the reply means the chunk was accepted; any other value
                ' is retried straight away without the pause used for timeouts.
                If Mid(Response, 8, 1) = "0" Then

                    StartAddress = StartAddress + CurrentLength
                    Length = Length - CurrentLength
                    EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - Length
                    Tries = 0

                Else
                    Tries = Tries + 1

                    ' Error replies and timeouts share Tries, so six failures of either kind in a
                    ' row abort the upload.
                    If Tries > 5 Then

                        MsgBox("Mic reporting errors", MsgBoxStyle.OkOnly, "Info")
                        StreamReader.Close()
                        Exit Sub

                    End If

                End If

            Else

                Tries = Tries + 1

                Camset.Delay(500)

                If Tries > 5 Then

                    MsgBox("Did not receive response, check comms connections", MsgBoxStyle.OkOnly, "Info")
                    StreamReader.Close()
                    Exit Sub

                End If

            End If

        End While

        StreamReader.Close()

    End Sub

    Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

        ' The thermal methods send fixed "+" strings through Send, each followed by a wait whose
        ' result is ignored.
        Data = "+790000"

        Send(Data)


        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter

        Data = "+790001"

        Send(Data)


        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain

        Data = "+0A0000"

        Send(Data)


        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalLowGain() Implements Control.ThermalLowGain

        Data = "+0A0001"

        Send(Data)


        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalHighGain() Implements Control.ThermalHighGain

        Data = "+0A0002"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)


    End Sub

    Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn

        Data = "+110003"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff

        Data = "+110000"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)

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


    End Sub

    Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear

        Data = "+130005"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)


    End Sub

    Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright

        Data = "+130001"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)


    End Sub

    Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright

        Data = "+130002"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)


    End Sub

    Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual

        Data = "+130003"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)


    End Sub

    Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic

        Data = "+130006"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)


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

    Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

        ' Contrast goes out as "+1400" followed by one hex byte.
        Data = "+1400" & CharToHex(Contrast)

        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

        ' Brightness uses IntToHex, so it carries more digits than the single-byte contrast field.
        Data = "+15" & IntToHex(Brightness)

        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

        Data = "+0C"

        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod

        ' The FFC period uses the same IntToHex field as brightness, after "+0D".
        Data = "+0D" & IntToHex(FFCPeriod)

        Send(Data)

        WaitForResponse(Camset.DefaultWait)

    End Sub

    ''' <summary>
    ''' Turns typed hex pairs into command characters and sends them through Send, which adds the
    ''' framing. Any error shows a message and sends nothing.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand

        'check command string for characters 0-9 and A to F
        'if invalid chars exit with error message
        'else add chars to the stream
        'then send or exit routine with an error message

        Dim Count As Integer
        Dim HexCharSelect As String

        HexCharSelect = Nothing
        Data = Nothing

        ' Pairs must be separated by exactly one non-hex character: "4C,30" sends "L0", while
        ' "4C30", "4C  30" or a trailing separator all fail as badly formatted.
        For Count = 1 To Len(Command)

            'check for valid character
            If IsNumeric(Mid(Command, Count, 1)) Or Mid(Command, Count, 1) Like "[A-F]" Then

                ' Hex characters are collected until a separator or the end of the text decides
                ' whether a full pair has been seen.
                HexCharSelect = HexCharSelect & Mid(Command, Count, 1)

            Else

                'check for valid character conversion
                If Len(HexCharSelect) = 2 Then

                    ' The limits are decimal, so pairs from 15 hex (21) to 7E hex (126) are
                    ' accepted and "7F" or "01" is rejected.
                    If (Val("&H" & HexCharSelect) >= 21 And Val("&H" & HexCharSelect) <= 126) Then

                        Data = Data & Chr(Val("&H" & HexCharSelect))
                        HexCharSelect = Nothing

                    Else

                        MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub

                    End If

                Else

                    MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub

                End If

            End If

        Next

        'check outstanding character
        If Len(HexCharSelect) = 2 Then

            ' The last pair has no separator after it, so it is checked here, and only then is the
            ' command sent.
            If (Val("&H" & HexCharSelect) >= 21 And Val("&H" & HexCharSelect) <= 126) Then

                Data = Data & Chr(Val("&H" & HexCharSelect))
                HexCharSelect = Nothing
                Send(Data)

            Else

                MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                Exit Sub

            End If

        Else

            MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Switches the application's forms to this unit: sets the serial port, then enables the
    ''' controls for features this class sends and disables those it does not. Runs with
    ''' Camset.EnableListChanges turned off until the last line.
    ''' </summary>
    Public Sub SetupForm() Implements Control.SetupForm

        Camset.EnableListChanges = False

        ' 9600 baud, odd parity, 8 data bits and 1 stop bit.
        Camset.SetupCommPort(9600, IO.Ports.Parity.Odd, 8, 1)

        'Connections

        Camset.ConfigureMicCommsButton.Enabled = True

        'SOFT STOPS
        SettingsControl.SSBottomRightButton.Enabled = True
        SettingsControl.SSTopLeftButton.Enabled = True
        SettingsControl.ClearSoftStopsButton.Enabled = True
        SettingsControl.ClearNonDwellButton.Enabled = True

        'NON DWELL ZONE
        SettingsControl.NDZBottomRightButton.Enabled = True
        SettingsControl.NDZTopLeftButton.Enabled = True

        'PRESET & TOURS
        PresetsTours.StartTourButton.Enabled = True
        PresetsTours.PresetTourNumberText.Enabled = True

        ' The method-2 tour fields and the pattern recording buttons are disabled, matching the
        ' empty pattern methods in this class.
        PresetsTours.TourMethod2DwellText.Enabled = False
        PresetsTours.TourMethod2SpeedText.Enabled = False
        PresetsTours.TourMethod2PresetText.Enabled = False
        PresetsTours.StopRecordingTourButton.Enabled = False
        PresetsTours.AddTourPointButton.Enabled = False
        PresetsTours.StartRecordingTourButton.Enabled = False

        PresetsTours.SetTourButton.Enabled = True

        PresetsTours.TourMethod1DwellText.Enabled = True
        PresetsTours.TourMethod1PresetText.Enabled = True
        PresetsTours.LearnAllPresetsButton.Enabled = True
        PresetsTours.PresetNumberButton.Enabled = True
        PresetsTours.GotoPresetButton.Enabled = True
        PresetsTours.LearnPresetButton.Enabled = True
        PresetsTours.PresetNumberText.Enabled = True

        'MIC SETTINGS
        MicSettings.MicBaudRateList.Enabled = True
        CamsetSettings.TwoWire.Enabled = True
        CamsetSettings.HalfDuplex.Enabled = True
        CamsetSettings.FourWire.Enabled = True

        AuxQuickStart.MenuButton.Enabled = False  'This is only enable on AC1

        'PTZ and aux controls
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
        Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False  'nope. no self diagnosis on FV MIC 400
        Camset.ResetMICToolStripMenuItem.Enabled = True

        MicSettings.NewAddress.Enabled = True
        Camset.CurrentAddress.Enabled = True
        Camset.SiteText.Visible = False
        Camset.SiteLabel.Visible = False

        'does not support polling
        Camset.CamsetBaudRateList.Enabled = True
        ' The baud list is rebuilt with only 4800 and 9600 and set to 9600 while EnableListChanges
        ' is still False.
        Camset.CamsetBaudRateList.Items.Clear()
        Camset.CamsetBaudRateList.Items.Add("4800")
        Camset.CamsetBaudRateList.Items.Add("9600")
        Camset.CamsetBaudRateList.SelectedItem = "9600"
        PresetsTours.PlayTourButton.Enabled = False
        PresetsTours.PatternTourNumberText.Enabled = False

        MicSettings.MicProtocolList.Enabled = False

        AuxQuickStart.AuxValueText.Enabled = False
        AuxQuickStart.AuxOnButton.Enabled = False
        AuxQuickStart.AuxOffButton.Enabled = False


        'recalibration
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

        'Master Alarms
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
        SettingsCamera.CameraPowerOffRadio.Enabled = True
        SettingsCamera.CameraPowerOnRadio.Enabled = True

        SettingsIRLowlight.MaxGainList.Enabled = True
        SettingsIRLowlight.MinShutterList.Enabled = True


        ' Factory-default loading through DefaultLoader is disabled here, alongside the EEPROM
        ' copier buttons disabled further down.
        DefaultLoader.LoadFactoryDefaults.Enabled = False ' this uses eeprom read and write
        SettingsControl.FindEndStopsButton.Enabled = True
        SettingsAlarm.LearnAlarmPosButton.Enabled = True
        SettingsControl.LearnWashPosButton.Enabled = True

        SettingsAlarm.MultiAlarmPos2.Enabled = True
        SettingsAlarm.MultiAlarmPos1.Enabled = True
        SettingsAlarm.MultiAlarmPos3.Enabled = True
        SettingsAlarm.MultiAlarmPos4.Enabled = True
        SettingsAlarm.MultiAlarmPos5.Enabled = True
        SettingsAlarm.MultiAlarmPos6.Enabled = True
        ' Only multi-alarm positions 1 to 8 are enabled; 9 to 12 are disabled.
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

        'motor test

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

        'end motor test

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

        ' The Privacy4 controls are disabled, matching the empty Privacy4 methods in this class.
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

        ' Serial number and EEPROM copier buttons are disabled on this unit's form setup even
        ' though SetSerialNumber, GetSerialNumber and the EEPROM routines are implemented.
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

        ' Aux re-mapping controls are disabled; ReMapAux has no body here.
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

        ' Every thermal control is disabled for this unit, although the thermal command methods
        ' build and send their strings.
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
        ' Re-enabled only after all list and control changes above are done.
        Camset.EnableListChanges = True

    End Sub

    ''' <summary>
    ''' Sends the "]" status query and copies the settings it reports onto the settings forms: two
    ''' flag bytes, a home-mode bit, shutter and gain limits, relay and re-arm bits, lens
    ''' recalibration hours and the auto-home time.
    ''' </summary>
    Public Sub GetMicStatus() Implements Control.GetMicStatus

        Dim StatusByte As Byte

        Data = "]"

        Send(Data)

        If WaitForResponse(Camset.DefaultWait) Then

            'first check the length of the message
            If Len(Mid(Response, 8, Len(Response) - 9)) > 2 Then

                ' Only payloads longer than two characters are decoded; Mid from 8 with Len - 9
                ' characters leaves out the last two characters of Response. The first flag byte
                ' is the hex pair at 8-9.
                StatusByte = Val("&H" & Mid(Response, 8, 2))

                ' A clear bit unchecks the auto iris and auto focus radios rather than checking a
                ' manual counterpart; the later flags check the matching Off radio instead.
                If (StatusByte And GET_MIC_SETTINGS_AUTO_IRIS) Then
                    AuxQuickStart.AutoIrisRadio.Checked = True
                Else
                    AuxQuickStart.AutoIrisRadio.Checked = False
                End If

                If (StatusByte And GET_MIC_SETTINGS_AUTO_FOCUS) Then
                    AuxQuickStart.AutoFocusRadio.Checked = True
                Else
                    AuxQuickStart.AutoFocusRadio.Checked = False
                End If

                If (StatusByte And GET_MIC_SETTINGS_PTZ_SCALE) Then
                    AuxQuickStart.PTZScaleCheck.Checked = True
                Else
                    AuxQuickStart.PTZScaleCheck.Checked = False
                End If

                If (StatusByte And GET_MIC_SETTINGS_PAN_REVERSE) Then
                    SettingsControl.PanReverseOnRadio.Checked = True
                Else
                    SettingsControl.PanReverseOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_TILT_REVERSE) Then
                    SettingsControl.TiltReverseOnRadio.Checked = True
                Else
                    SettingsControl.TiltReverseOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_IMAGE_FLIP) Then
                    SettingsControl.ImageFlipOnRadio.Checked = True
                Else
                    SettingsControl.ImageFlipOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_WASHWIPE) Then
                    SettingsControl.WashwipeOnRadio.Checked = True
                Else
                    SettingsControl.WashwipeOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_AUTO_ALARM) Then
                    SettingsAlarm.AutoAlarmOnRadio.Checked = True
                Else
                    SettingsAlarm.AutoAlarmOffRadio.Checked = True
                End If

                ' The second flag byte is at 10-11, tested with the same 1 to 128 mask values.
                StatusByte = Val("&H" & Mid(Response, 10, 2))

                If (StatusByte And GET_MIC_SETTINGS_MULTI_ALARM) Then
                    SettingsAlarm.MultiAlarmOnRadio.Checked = True
                Else
                    SettingsAlarm.MultiAlarmOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_PHOTOCELL) Then
                    SettingsIRLowlight.PhotocellIROnRadio.Checked = True
                Else
                    SettingsIRLowlight.PhotocellIROffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_CAMERA_PWR_ON) Then
                    SettingsCamera.CameraPowerOnRadio.Checked = True
                Else
                    SettingsCamera.CameraPowerOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_DIGITAL_ZOOM) Then
                    SettingsCamera.DigitalZoomOnRadio.Checked = True
                Else
                    SettingsCamera.DigitalZoomOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_AUTOFLIP) Then
                    SettingsControl.AutoFlipOnRadio.Checked = True
                Else
                    SettingsControl.AutoFlipOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_AUTO_IR) Then
                    SettingsIRLowlight.AutoIROnRadio.Checked = True
                Else
                    SettingsIRLowlight.AutoIROffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_AUTO_LOWLIGHT) Then
                    SettingsIRLowlight.AutoLowlightOnRadio.Checked = True
                Else
                    SettingsIRLowlight.AutoLowlightOffRadio.Checked = True
                End If

                If (StatusByte And GET_MIC_SETTINGS_AUTOHOME) Then
                    ' When auto home is on, bit 0 of the pair at 12-13 picks preset (set) or tour
                    ' (clear).
                    If (Val("&H" & Mid(Response, 12, 2)) And GET_MIC_SETTINGS_HOME_TO_PRESET) Then
                        SettingsControl.HomeToPresetRadio.Checked = True
                    Else
                        SettingsControl.HomeToTourRadio.Checked = True
                    End If

                Else
                    SettingsControl.AutoHomeOffRadio.Checked = True
                End If

                ' The list index is the value minus 2, so a value of 5 selects index 3, and values
                ' below 2 clear the list text.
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

                ' Relay byte at 20-21: bits 1 and 2 choose normally open for relays 1 and 2, bits
                ' 4 and 8 restrict relay 1 to alarms 1-4 and relay 2 to alarms 5-8.
                StatusByte = Val("&H" & Mid(Response, 20, 2))

                If (StatusByte And 1) Then
                    SettingsAlarm.Relay1NormOpenRadio.Checked = True
                Else
                    SettingsAlarm.Relay1NormClosedRadio.Checked = True
                End If

                If (StatusByte And 2) Then
                    SettingsAlarm.Relay2NormOpenRadio.Checked = True
                Else
                    SettingsAlarm.Relay2NormClosedRadio.Checked = True
                End If

                If (StatusByte And 4) Then
                    SettingsAlarm.Relay1Alarms1to4Radio.Checked = True
                Else
                    SettingsAlarm.Relay1Alarms1to8Radio.Checked = True
                End If

                If (StatusByte And 8) Then
                    SettingsAlarm.Relay2Alarms5to8Radio.Checked = True
                Else
                    SettingsAlarm.Relay2Alarms1to8Radio.Checked = True
                End If

                'ReArm1
                SettingsAlarm.ReArm1Radio.Checked = True

                ' ReArm1 is set first and later matches overwrite it, so bits 16 and 32 give
                ' ReArm5 and ReArm10 and both together end on ReArm60.
                If StatusByte And (2 ^ 4) Then
                    SettingsAlarm.ReArm5Radio.Checked = True
                End If

                If (StatusByte And (2 ^ 5)) Then
                    SettingsAlarm.ReArm10Radio.Checked = True
                End If

                If (StatusByte And ((2 ^ 5) Or (2 ^ 4))) = ((2 ^ 5) Or (2 ^ 4)) Then
                    SettingsAlarm.ReArm60Radio.Checked = True
                End If

                ' Recalibration inactivity and period are single hex pairs at 22-23 and 24-25,
                ' shown as decimal.
                SettingsCamera.LensRecalInactivityText.Text = Val("&H" & Mid(Response, 22, 2))
                SettingsCamera.LensRecalPeriodText.Text = Val("&H" & Mid(Response, 24, 2))

                ' The auto-home time is four hex digits of seconds at 26-29: "005A" (90) shows 1
                ' minute and 30 seconds.
                SettingsControl.HomeMinutesText.Text = Format((Val("&H" & Mid(Response, 26, 4)) \ 60), "")
                SettingsControl.HomeSecondsText.Text = Format((Val("&H" & Mid(Response, 26, 4)) Mod 60), "")

            Else

                ' A short reply shows this message and changes none of the form settings.
                MsgBox("This Mic does not support this feature", MsgBoxStyle.OkOnly, "Info")

            End If
        End If

    End Sub

    Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset

        ' Auto home to preset, to tour and off each use their own reserved number, 204 to 206.
        LearnPreset(AUTOHOME_PRESET1_PRESET)

    End Sub

    Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour

        LearnPreset(AUTOHOME_SEQUENCE_PRESET)

    End Sub

    ''' <summary>
    ''' Has no body, so it sends nothing; SetupForm disables HomeToPatternRadio.
    ''' </summary>
    Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern


    End Sub

    Public Sub AutoHomeOff() Implements Control.AutoHomeOff

        LearnPreset(AUTOHOME_OFF_PRESET)

    End Sub

    ''' <summary>
    ''' Has no body, so it sends nothing; SetupForm disables SetHomeTimeButton and the minute and
    ''' second boxes.
    ''' </summary>
    Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime


    End Sub

    Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux


    End Sub

    Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

        'command code is $43

        'format is: 43 [presetnumber] [command #] [string data] FF

        Data = "C"
        Data = Data & CharToHex(PresetNumber)
        Data = Data & CharToHex(CommandNumber)
        ' CommandData is appended unchanged, so the caller must already supply it as hex text.
        Data = Data & CommandData
        Data = Data & "FF"

        Send(Data)
        WaitForResponse(Camset.DefaultWait)

    End Sub

    ''' <summary>
    ''' Reads one stored camera command for a preset with "E" and returns it as text, or Nothing
    ''' when no reply arrives in time.
    ''' </summary>
    Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

        'command code is $45

        'format is: 45 [presetnumber] [command #]

        ReadSonySetCommand = Nothing

        Data = "E"
        Data = Data & CharToHex(PresetNumber)
        Data = Data & CharToHex(CommandNumber)

        Send(Data)

        If WaitForResponse(Camset.DefaultWait) Then

            ' Returns the reply from position 8 up to, but not including, its last two characters:
            ' a 20-character reply yields characters 8 to 18.
            ReadSonySetCommand = Mid(Response, 8, Len(Response) - 9)

        End If

    End Function

    Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset

        ' Camera command preset 1 maps to 240 and 3 to 242, recalled with GotoPreset rather than
        ' learned.
        GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)

    End Sub

    ''' <summary>
    ''' The Panasonic menu methods have no body, so they send nothing to this unit.
    ''' </summary>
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
    ''' Has no body, so it returns 0; SetupForm disables the Privacy4 controls.
    ''' </summary>
    Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount


    End Function

    ''' <summary>
    ''' Has no body, so it returns the default value of PrivacyZoneRecord.
    ''' </summary>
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

        ' IR illumination on and off use reserved numbers 178 and 179 through LearnPreset.
        LearnPreset(IR_ILLUMINATION_ON_PRESET)

    End Sub

    Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff

        LearnPreset(IR_ILLUMINATION_OFF_PRESET)

    End Sub

    Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright

        ' Each configuration sends two PrivacyCommand pairs; Val("&H50") is 80 and Val("&H08") is
        ' 8, so only the second byte of each pair varies between configurations.
        PrivacyCommand(Val("&H" & "50"), Val("&H" & "01"))
        PrivacyCommand(Val("&H" & "08"), Val("&H" & "07"))

    End Sub

    Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted

        PrivacyCommand(Val("&H" & "50"), Val("&H" & "03"))
        PrivacyCommand(Val("&H" & "08"), Val("&H" & "07"))

    End Sub

    Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted

        PrivacyCommand(Val("&H" & "50"), Val("&H" & "02"))
        PrivacyCommand(Val("&H" & "08"), Val("&H" & "06"))

    End Sub

    Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR

        PrivacyCommand(Val("&H" & "50"), Val("&H" & "03"))
        PrivacyCommand(Val("&H" & "08"), Val("&H" & "07"))

    End Sub

    ''' <summary>
    ''' EFlipOn and EFlipOff have no body; SetupForm disables the EFlip radios.
    ''' </summary>
    Public Sub EFlipOn() Implements Control.EFlipOn


    End Sub

    Public Sub EFlipOff() Implements Control.EFlipOff


    End Sub

    ''' <summary>
    ''' Has no body, so it sends nothing; SetupForm disables the aux on/off buttons and value box.
    ''' </summary>
    Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand


    End Sub

    Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

        '$3A command. Second byte is parameter, 1 = default, 2 = min for manual scan, 3 = min for preset,4 = max speed,
        'third byte is value.

        Data = ":" & CharToHex(MotorParameter) & CharToHex(Value)
        Send(Data)

    End Sub

    ''' <summary>
    ''' Has no body, so it sends nothing; SetupForm hides the site text box and its label.
    ''' </summary>
    Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite


    End Sub


End Class
End Module
