' Drives a pan, tilt and zoom unit over a serial link for the application's forms. Each command
' method writes a payload into the shared Data field, and Send wraps it with a line feed, the
' address typed in Camset.CurrentAddress, a size field, a wiring digit and an XOR checksum.
' ReceiveData must be given every incoming byte in order, and most commands block in
' WaitForResponse until it finishes a reply or time runs out. Many settings travel as learn-preset
' frames that carry reserved numbers from the constants block. Motion, iris and auxiliary requests
' are merged by ManualControl with the live AuxQuickStart control state into one full control
' frame. Replies are parsed at fixed character positions and written straight into form controls,
' not returned.
Imports System.IO.Ports
Module Mirilio_MIC_400_Module

    ''' <summary>
    ''' Driver for the Mirilio MIC 400 behind the Control interface. Each command is a short ASCII
    ''' payload that Send frames and transmits. Replies are built up byte by byte in ReceiveData and
    ''' collected by WaitForResponse. Data and Response are shared fields, so only one exchange can
    ''' be in progress at a time.
    ''' </summary>
    Public Class Mirilio_MIC_400
        Implements Control

#Region "Public Declarations"
        ''' <summary>
        ''' Payload buffer shared by every command: each method builds its letter and hex fields
        ''' here and then passes it to Send. Send's parameter is also named Data and shadows this
        ''' field, so framing never changes it. ChangeAddress and the EEPROM retry loops rely on
        ''' that to resend an identical payload.
        ''' </summary>
        Private Data As String
        Private HexSpeed As String 'Not to big please
        ''' <summary>
        ''' Motion flags read only by ManualControl, each one a bit of the first control byte. They
        ''' persist between calls: Up sets TiltOn without touching PanOn, so a pan started by Left
        ''' keeps running with the tilt until StopMic clears the On flags. The direction flags
        ''' (FocusFarBit, ZoomOutBit, TiltDown, PanRight) are never reset by StopMic and only count
        ''' while their matching On flag is set.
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
        ''' Starting True means the first control frame carries no manual iris drive. IrisOpen and
        ''' IrisClose set it False and only StopMic sets it back, so an iris move continues through
        ''' other commands until the next stop.
        ''' </summary>
        Private StopIris As Boolean = True
        Private FocusOn As Boolean
        ''' <summary>
        ''' Reply text built by ReceiveData, with the frame's leading line feed as character 1, so
        ''' every parse position in this class counts that line feed. WaitForResponse empties it on
        ''' entry and the unit's next line feed empties it again, so callers read it right after the
        ''' wait returns.
        ''' </summary>
        Private Response As String 'Holds the received response
        ''' <summary>
        ''' Last byte handled by ReceiveData, used both to spot a preceding line feed and to read
        ''' the two-character length field. The path that opens a new reply exits before updating
        ''' it, so it still holds the line feed while the third character is processed, and holds
        ''' the fourth character when the fifth arrives.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Receive state: MessageTypeNothing between messages, Boot after a line feed followed by
        ''' carriage return, Reply after a line feed followed by any other byte. Every line feed
        ''' returns it to Nothing.
        ''' </summary>
        Private MessageType As Byte 'Holds the message type that has been received
        ''' <summary>
        ''' Characters of the current reply held in Response. It starts at 2 because the line feed
        ''' and the first byte are stored together when a reply opens.
        ''' </summary>
        Private ReceiveCount As Integer 'Counts the number of bytes received in a message
        ''' <summary>
        ''' Full reply length in characters, checksum included, read as hex from reply characters 4
        ''' and 5, the same place Send puts the size field in outgoing frames.
        ''' </summary>
        Private ResponseLength As Integer 'As returned by the camera
        ''' <summary>
        ''' Completion flag polled by WaitForResponse. ReceiveData sets it when ReceiveCount reaches
        ''' ResponseLength; WaitForResponse clears it on entry and every line feed clears it too.
        ''' </summary>
        Private ResponseSaved As Boolean 'Has a valid response been saved
        ''' <summary>
        ''' Step chosen for the next PotTest call and set from outside through SetPotTestControl: 0
        ''' polls readings, 1 to 9 send one command and fall back to 0.
        ''' </summary>
        Private PotTestControl As Integer
        Private CommsDirection As Byte = 2 'Default to 2 wire mode
        Private StartCommsSelection As Integer
        ''' <summary>
        ''' Cleared when a comms test or the address scan starts and set by CancelCommsTest.
        ''' WaitForResponse pumps Windows messages, so a cancel click can be handled during a wait;
        ''' the remaining loop passes then send nothing.
        ''' </summary>
        Private TestCancelled As Boolean
        Private XPos As Integer
        ''' <summary>
        ''' Highest preset number reported through MaxPreset. ProgramPresetTour has a parameter with
        ''' the same name that hides this constant inside that method.
        ''' </summary>
        Private Const MaxPresetNo As Integer = 33
        ''' <summary>
        ''' Values stored in MessageType; only Boot and Reply messages collect text into Response.
        ''' </summary>
        Private Const MessageTypeNothing As Integer = 0
        Private Const MessageTypeBoot As Integer = 1 'Boot bytes
        Private Const MessageTypeReply As Integer = 2 'Reply from mic request
        ''' <summary>
        ''' Upper clamp for ScaleSpeed; each speed in the control frame is a single byte, so 255 is
        ''' the largest it can carry.
        ''' </summary>
        Private Const MaxSpeed As Integer = 255
        ''' <summary>
        ''' Preset numbers from here down are handed to LearnPreset or GotoPreset. Apart from
        ''' HOME_POSITION and the alarm and wash positions, they are not stored positions but
        ''' switches: the unit receives a learn-preset frame carrying the reserved number.
        ''' HOME_POSITION is preset 1, the same preset that PotTest step 6 learns.
        ''' </summary>
        Private Const HOME_POSITION As Integer = 1
        Private Const WASHWIPE_PRESET As Integer = 32
        Private Const AUTO_ALARM_GOTO_PRESET As Integer = 33
        ''' <summary>
        ''' Base of the alarm position block. LearnMultiAlarmPos adds AlarmNo minus 1, so alarms 1
        ''' to 8 map to presets 24 to 31, just below WASHWIPE_PRESET at 32.
        ''' </summary>
        Private Const MULTI_ALARM_PRESET As Integer = 24
        Private Const FIND_END_STOPS As Integer = 96
        Private Const SHOW_STARTUP_MESS As Integer = 97
        Private Const VISCA_96_PRESET As Integer = 187
        Private Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = &H54
        Private Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = &H55
        Private Const TILT_REVERSE_ON_PRESET As Integer = &H50
        Private Const TILT_REVERSE_OFF_PRESET As Integer = &H51
        Private Const PHOTOCELL_IR_ON_PRESET As Integer = &H5C
        Private Const PHOTOCELL_IR_OFF_PRESET As Integer = &H5D
        Private Const PAN_REVERSE_ON_PRESET As Integer = &H52
        Private Const PAN_REVERSE_OFF_PRESET As Integer = &H53
        Private Const AUTO_IR_ON_PRESET As Integer = &H2D
        Private Const AUTO_IR_OFF_PRESET As Integer = &H2E
        Private Const INTERMITANT_WIPE_ON_PRESET As Integer = &H26
        Private Const INTERMITANT_WIPE_OFF_PRESET As Integer = &H27
        Private Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = &H28
        Private Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = &H29
        Private Const NONDWELL_TOP_LEFT_PRESET As Integer = &H2A
        Private Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = &H2B
        Private Const AUTOHOME_PRESET1_PRESET As Integer = &HCC
        Private Const AUTOHOME_SEQUENCE_PRESET As Integer = &HCD
        Private Const AUTOHOME_OFF_PRESET As Integer = &HCE
        Private Const MULTI_ALARM_ON_PRESET As Integer = &H2F
        Private Const MULTI_ALARM_OFF_PRESET As Integer = &H30
        Private Const DIGITAL_ZOOM_DISABLE As Integer = &H31
        Private Const DIGITAL_ZOOM_ENABLE As Integer = &H32
        ''' <summary>
        ''' First of six consecutive tour-select numbers. Tour n uses SET_TOUR1_PRESET + n - 1, so
        ''' tour 6 gives &amp;H38, the value of SET_TOUR6_PRESET.
        ''' </summary>
        Private Const SET_TOUR1_PRESET As Integer = &H33
        Private Const SET_TOUR6_PRESET As Integer = &H38
        Private Const AUTOFLIP_ON_PRESET As Integer = &H39
        Private Const AUTOFLIP_OFF_PRESET As Integer = &H3A
        Private Const WASHWIPE_ON_PRESET As Integer = &H3B
        Private Const WASHWIPE_OFF_PRESET As Integer = &H3C
        ''' <summary>
        ''' The privacy command numbers below all fall inside this &amp;H3D to &amp;H4B span.
        ''' PRIVACY_SET_CURSOR shares the start value and PRIVACY_SET_WHOLE the end value.
        ''' </summary>
        Private Const PRIVACY_PRESET_START As Integer = &H3D
        Private Const PRIVACY_PRESET_END As Integer = &H4B
        Private Const PRIVACY_SET_WHOLE As Integer = &H4B
        Private Const PRIVACY_CLEAR_WHOLE As Integer = &H4A
        Private Const PRIVACY_UNCOVER_ALL As Integer = &H49
        Private Const PRIVACY_REPLACE_ALL As Integer = &H48
        Private Const PRIVACY_SHOW_STYLE As Integer = &H47
        Private Const PRIVACY_HIDE_STYLE As Integer = &H46
        Private Const PRIVACY_SET_STYLE As Integer = &H45
        Private Const PRIVACY_SET_CENTRAL As Integer = &H44
        Private Const PRIVACY_CLEAR_CENTRAL As Integer = &H43
        Private Const PRIVACY_SHOW_CURSOR As Integer = &H42
        Private Const PRIVACY_HIDE_CURSOR As Integer = 65
        Private Const PRIVACY_SAVE_PARAMETER As Integer = &H40
        Private Const PRIVACY_LOAD_PARAMETER As Integer = &H3F
        Private Const PRIVACY_INIT_PARAMETER As Integer = &H3E
        Private Const PRIVACY_SET_CURSOR As Integer = &H3D
        Private Const AUTO_ALARM_ON_PRESET As Integer = &H4C
        Private Const AUTO_ALARM_OFF_PRESET As Integer = &H4D
        Private Const AUTO_LOWLIGHT_ON_PRESET As Integer = &H4E
        Private Const AUTO_LOWLIGHT_OFF_PRESET As Integer = &H4F
        Private Const CAMERA_COMMAND_PRESET1 As Integer = &H50
        Private Const CAMERA_COMMAND_PRESET10 As Integer = &H5A
        Private Const CAMERA_RECALIBRATE_PRESET As Integer = &HFB
        Private Const IR_ILLUMINATION_ON_PRESET As Integer = &H62
        Private Const IR_ILLUMINATION_OFF_PRESET As Integer = &H63
        Private Const RESET_PRESETS_PRESET As Integer = &H5F
        ''' <summary>
        ''' Bit masks for the first status byte that GetMicStatus reads at reply position 8. The
        ''' group starting at GET_MIC_SETTINGS_MULTI_ALARM reuses the same bit values for the second
        ''' byte at position 10. GET_MIC_SETTINGS_HOME_TO_PRESET tests the byte at position 12.
        ''' </summary>
        Private Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1 'Specifies which settings are required in GetMicSettings
        Private Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2
        Private Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4
        Private Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8
        Private Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = &H10
        Private Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = &H20
        Private Const GET_MIC_SETTINGS_WASHWIPE As Integer = &H40
        Private Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = &H80
        Private Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1
        Private Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2
        Private Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4
        Private Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8
        Private Const GET_MIC_SETTINGS_AUTOFLIP As Integer = &H10
        Private Const GET_MIC_SETTINGS_AUTO_IR As Integer = &H20
        Private Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = &H40
        Private Const GET_MIC_SETTINGS_AUTOHOME As Integer = &H80
        Private Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1
        ''' <summary>
        ''' Speeds as a percentage, stored by Left, Right, Up and Down. ManualControl passes them
        ''' through ScaleSpeed only while PanOn or TiltOn is set. PotTest declares locals with the
        ''' same names, and those locals leave these fields untouched.
        ''' </summary>
        Private PanSpeed As Integer
        Private TiltSpeed As Integer

#End Region

#Region "Movment"
        ''' <summary>
        ''' Stores the unit's current position as preset 1 through the normal learn frame.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition

            LearnPreset(HOME_POSITION)

        End Sub
        ''' <summary>
        ''' Sends the position query "O". When a reply arrives within 250 ms, it reads three
        ''' three-digit hex fields: tilt at characters 11 to 13, pan at 14 to 16, zoom at 17 to 19.
        ''' For example, a pan field of "1F4" gives 500. Without a reply ReturnPosition is returned
        ''' as declared. In two-wire mode WaitForResponse never reports success, so nothing is
        ''' parsed.
        ''' </summary>
        Public Function GetPosition() As MICPosition Implements Control.GetPosition

            Data = "O"
            Send(Data)
            Dim ReturnPosition As MICPosition
            If WaitForResponse(250) Then
                ReturnPosition.PanPos = CInt(Val("&H" & Mid(Response, 14, 3)))
                ReturnPosition.TiltPos = CInt(Val("&H" & Mid(Response, 11, 3)))
                ReturnPosition.ZoomPos = CInt(Val("&H" & Mid(Response, 17, 3)))
            End If
            Return (ReturnPosition)

        End Function
        ''' <summary>
        ''' Builds "N" followed by pan, tilt and zoom fields and three zeros, 13 characters in all.
        ''' Mid(..., 2, 3) drops the first character of IntToHex, which the EEPROM file code here
        ''' treats as four characters wide, so each axis keeps its low three hex digits: a pan of
        ''' 500 becomes "1F4". These are the same three-digit fields GetPosition reads, so a read
        ''' position can be sent back unchanged.
        ''' </summary>
        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

            Data = "N" & Mid(Utils.IntToHex(NewPosition.PanPos), 2, 3)
            Data = Data & Mid(Utils.IntToHex(NewPosition.TiltPos), 2, 3)
            Data = Data & Mid(Utils.IntToHex(NewPosition.ZoomPos), 2, 3) & "000"
            Send(Data)
            ' The reply is waited for but its content is not checked.
            WaitForResponse(250)

        End Sub
        ''' <summary>
        ''' Runs one step of the motor and potentiometer test per call, chosen by PotTestControl.
        ''' Step 0 polls the "t" reading and updates running statistics kept on Camset and the
        ''' displays on MotorTestMain. Steps 1 to 9 each send one motion or preset command, using
        ''' the MotorTestPTZ speed trackbar or presets 1 and 2, then reset the step to 0 so the next
        ''' call goes back to polling.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest

            Dim PanPos As Integer
            Dim PanPWM As Integer
            Dim PanSpeed As Integer
            Dim TiltPos As Integer
            Dim TiltPWM As Integer
            Dim TiltSpeed As Integer
            Dim PSULevel As Single
            Dim PSUReading As Integer
            Select Case PotTestControl
                Case 0
                    Data = "t"
                    Send(Data)
                    If WaitForResponse(250) Then
                        ' Seven four-digit hex fields in reply order: pan speed at 12, pan PWM at
                        ' 16, pan position at 20, tilt speed at 28, tilt PWM at 32, tilt position
                        ' at 36 and the supply reading at 40. Characters 24 to 27 are not read.
                        PanPos = CInt(Val("&H" & Mid(Response, 20, 4)))
                        TiltPos = CInt(Val("&H" & Mid(Response, 36, 4)))
                        PanPWM = CInt(Val("&H" & Mid(Response, 16, 4)))
                        TiltPWM = CInt(Val("&H" & Mid(Response, 32, 4)))
                        PanSpeed = CInt(Val("&H" & Mid(Response, 12, 4)))
                        TiltSpeed = CInt(Val("&H" & Mid(Response, 28, 4)))
                        PSUReading = CInt(Val("&H" & Mid(Response, 40, 4)))
                        ' The supply reading is scaled by the control card chosen on
                        ' MotorTestSettings. A raw 600 gives 600 * 2 / 100 = 12.00 V with the 6E
                        ' card, and otherwise 600 * 0.04981 = 29.886, shown as 29.89 V.
                        If My.Forms.MotorTestSettings.MotorTest6EControlCardRadio.Checked Then
                            PSULevel = CSng(PSUReading * 2 / 100)
                        Else
                            PSULevel = CSng(PSUReading * 0.04981)
                        End If
                        ' Minimum and maximum PWM are kept on Camset across calls, so they cover
                        ' every reading since those Camset values were last set, not only this
                        ' poll.
                        If PanPWM < My.Forms.Camset.MinPanPWM Then
                            My.Forms.Camset.MinPanPWM = PanPWM
                        End If
                        If PanPWM > My.Forms.Camset.MaxPanPWM Then
                            My.Forms.Camset.MaxPanPWM = PanPWM
                        End If
                        If TiltPWM < My.Forms.Camset.MinTiltPWM Then
                            My.Forms.Camset.MinTiltPWM = TiltPWM
                        End If
                        If TiltPWM > My.Forms.Camset.MaxTiltPWM Then
                            My.Forms.Camset.MaxTiltPWM = TiltPWM
                        End If
                        My.Forms.Camset.PotTestReading += 1
                        My.Forms.Camset.PWMCount += 1
                        My.Forms.Camset.PanPWMTotal += PanPWM
                        My.Forms.Camset.TiltPWMTotal += TiltPWM
                        ' Averages divide the running totals by PWMCount and CInt rounds ties to
                        ' the even integer: totals of 301 over 2 readings give 150.5 and an
                        ' average of 150.
                        My.Forms.Camset.AveragePanPWM = CInt(My.Forms.Camset.PanPWMTotal / My.Forms.Camset.PWMCount)
                        My.Forms.Camset.AverageTiltPWM = CInt(My.Forms.Camset.TiltPWMTotal / My.Forms.Camset.PWMCount)
                        ' Format with no pattern writes each integer as plain text.
                        My.Forms.MotorTestMain.PanPosLabel.Text = Format(PanPos)
                        My.Forms.MotorTestMain.PanPWMLabel.Text = Format(PanPWM)
                        My.Forms.MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed)
                        My.Forms.MotorTestMain.TiltPosLabel.Text = Format(TiltPos)
                        My.Forms.MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM)
                        My.Forms.MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed)
                        My.Forms.MotorTestMain.MotorTestMinTiltPWM.Text = Format(My.Forms.Camset.MinTiltPWM)
                        My.Forms.MotorTestMain.MotorTestMaxTiltPWM.Text = Format(My.Forms.Camset.MaxTiltPWM)
                        My.Forms.MotorTestMain.MotorTestAverageTiltPWM.Text = Format(My.Forms.Camset.AverageTiltPWM)
                        My.Forms.MotorTestMain.MotorTestMinPanPWM.Text = Format(My.Forms.Camset.MinPanPWM)
                        My.Forms.MotorTestMain.MotorTestMaxPanPWM.Text = Format(My.Forms.Camset.MaxPanPWM)
                        My.Forms.MotorTestMain.MotorTestAveragePanPWM.Text = Format(My.Forms.Camset.AveragePanPWM)
                        My.Forms.MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") & " V"
                        ' The XML log is indexed by PWMCount and the graph by PotTestReading; both
                        ' were incremented above, so they advance together for each good poll.
                        My.Forms.MotorTestMain.WritePotTestToXML(CInt(My.Forms.Camset.PWMCount), PanPos, PanPWM, My.Forms.Camset.MinPanPWM, My.Forms.Camset.MaxPanPWM, My.Forms.Camset.AveragePanPWM, TiltPos, TiltPWM, My.Forms.Camset.MinTiltPWM, My.Forms.Camset.MaxTiltPWM, My.Forms.Camset.AverageTiltPWM, PSULevel)
                        My.Forms.MotorTestMain.PlotGraph(My.Forms.Camset.PotTestReading, PanPos, PanPWM, My.Forms.Camset.MinPanPWM, My.Forms.Camset.MaxPanPWM, My.Forms.Camset.AveragePanPWM, TiltPos, TiltPWM, My.Forms.Camset.MinTiltPWM, My.Forms.Camset.MaxTiltPWM, My.Forms.Camset.AverageTiltPWM, PSULevel)
                    Else
                        ' With no reply, waits a second before the next poll and drops any partial
                        ' reply text.
                        My.Forms.Camset.Delay(1000)
                        Response = ""
                    End If
                Case 1
                    ' Motion steps call the same methods as the PTZ buttons, so the motion keeps
                    ' running after this step until step 5 sends a stop.
                    Up(My.Forms.MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 2
                    Down(My.Forms.MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 3
                    Left(My.Forms.MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 4
                    Right(My.Forms.MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                    PotTestControl = 0
                Case 5
                    StopMic()
                    PotTestControl = 0
                Case 6
                    ' Steps 6 and 7 store presets 1 and 2 and steps 8 and 9 return to them, giving
                    ' two fixed end points for repeated travel.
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
#End Region

#Region "receive"
        ''' <summary>
        ''' Handles one incoming byte per call and must see every byte in order. A line feed (10)
        ''' closes whatever message is open and marks the next byte as the start of a new one. If
        ''' that next byte is a carriage return (13), a boot text starts; any other byte starts a
        ''' reply framed like Send's output. Boot text is collected for display. Replies are counted
        ''' until their own length field is reached, which sets ResponseSaved.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            'Byte Received Handler 
            Dim Temp As Integer
            Dim I As Integer
            Dim IDString As String 'Used when decoding the ID from the start up message
            Temp = 0 'Temp will be the find routine to see if information we need is present
            IDString = ""
            ' Every byte, framing included, goes to the comms monitor as hex before any parsing.
            Call Communications.Receive(Utils.CharToHex(Receive))
            If Receive = 10 Then 'End of message detection
                ' On the closing line feed only boot text needs work. A reply was already finished
                ' by its length count, and an unfinished one is discarded by the reset below.
                If MessageType = MessageTypeBoot Then
                    'Locate the ID string and save the ID
                    Temp = InStr(Response, "ID is:")
                    ' The ID is up to three digits after "ID is:". Temp points at the "I", so Temp
                    ' + 5 is the colon and I = 1 to 3 scan the next three characters. "ID is:042"
                    ' gives "042", and "ID is: 42" gives "42" because the space is skipped.
                    ' Writing it to CurrentAddress retargets every later Send, which takes the
                    ' frame address from that box.
                    If Temp > 0 Then
                        For I = 1 To 3
                            'Build up the IDString with the numeric characters following the 'ID is:' string
                            If Mid(Response, Temp + 5 + I, 1) Like "[0-9]" Then
                                IDString = IDString & Mid(Response, Temp + 5 + I, 1)
                            End If
                        Next I
                        ' Clearing the box first means the line carrying the ID starts a fresh
                        ' boot listing, and lines shown before it are dropped.
                        My.Forms.Camset.BootMessage.Text = ""
                        My.Forms.Camset.CurrentAddress.Text = IDString
                    End If
                    My.Forms.Camset.BootMessage.Text = My.Forms.Camset.BootMessage.Text & Response & vbCrLf
                End If
                ' This reset runs for every line feed, so the line feed that opens the next frame
                ' is also what closes the previous message.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' No open message and PreviousByte = 10 means the byte before this one was a line
            ' feed. That line feed is stored as Response's first character, so CheckCS over
            ' Response covers the same leading line feed Send includes in its checksum. Exiting
            ' here skips the PreviousByte update at the end.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then 'Beginning of new message
                If Receive = 13 Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                Else
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) & Chr(Receive)
                    ReceiveCount = 2
                End If
                Exit Sub
            End If
            If MessageType = MessageTypeBoot Then
                ' Boot text keeps only characters 32 to 127, so carriage returns and other control
                ' bytes are dropped from the display.
                If Receive >= 32 And Receive <= 127 Then 'Its a visible character 
                    Response = Response & Chr(Receive)
                End If
                ' The count still rises for boot text, but only the reply path compares it with a
                ' length.
                ReceiveCount += 1
            End If
            If MessageType = MessageTypeReply Then
                Response = Response & Chr(Receive)
                ReceiveCount += 1
                ' Characters 4 and 5 hold the total length in hex. For example, "0C" means the
                ' reply is complete at its twelfth character, the trailing checksum included.
                If ReceiveCount = 5 Then
                    ResponseLength = CInt(Val("&H" & Chr(PreviousByte) & Chr(Receive)))
                End If
                ' Bytes arriving after the counted length are still appended until the next line
                ' feed, but ResponseSaved stays True, so a waiting caller has already returned.
                If ReceiveCount = ResponseLength Then
                    ResponseSaved = True
                    ' The status label lists the finished reply as comma-separated hex, one
                    ' CharToHex value per character.
                    My.Forms.Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For I = 1 To Len(Response)
                        My.Forms.Camset.ReceiveStatusLabel.Text += Utils.CharToHex(Asc(Mid(Response, I, 1))) & ","
                    Next I
                End If

            End If
            ' Recording this byte last lets the next call tell whether a line feed came just
            ' before it.
            PreviousByte = Receive

        End Sub
        ''' <summary>
        ''' Recomputes Send's checksum over a received frame: the XOR of every character except the
        ''' last, plus &amp;H80, compared with the last character's code. Response starts with the
        ''' line feed, matching the line feed Send includes in its own XOR. For example, characters
        ''' with codes 10 and 65 XOR to 75, so that frame passes only if its final character is 75 +
        ''' 128 = 203.
        ''' </summary>
        Public Function CheckCS(ByVal Command As String) As Boolean

            'Calculate the Checksum and check it against the last character of the Command, If correct returns True
            Dim CalculatedCS As Byte
            Dim PostString As Byte
            For PostString = 1 To Len(Command) - 1
                CalculatedCS = CalculatedCS Xor Asc(Mid(Command, PostString, 1))
            Next PostString
            ' The sum is compared as an Integer, so a frame whose XOR is &H80 or more never matches.
            If CalculatedCS + &H80 = Asc(Mid(Command, Len(Command), 1)) Then
                CheckCS = True
            Else
                CheckCS = False
            End If

        End Function
        ''' <summary>
        ''' Blocks the caller until ReceiveData sets ResponseSaved or WaitmS milliseconds pass.
        ''' Application.DoEvents keeps Windows messages flowing, so events on the UI thread, such as
        ''' a cancel click, still run. Time comes from Timer, in seconds since midnight, and the +
        ''' 86400 Mod 86400 keeps the elapsed figure correct across midnight: started at 86399.9 and
        ''' checked at 0.1, it gives 0.2 s.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer) As Boolean

            ' Wait for a maximum of WaitmS milliseconds for the table to reply with a PelcoP response
            Dim EndTimer As Double
            ' With two-wire unchecked, Response and ResponseSaved are cleared first, so the result
            ' reflects only bytes handled during this wait, and a completed reply ends the wait
            ' early.
            If My.Forms.CamsetSettings.TwoWire.Checked = False Then
                ResponseSaved = False
                Response = ""
                EndTimer = Microsoft.VisualBasic.Timer
                Do While ResponseSaved = False And ((Microsoft.VisualBasic.Timer - EndTimer + 86400) Mod 86400) < (WaitmS / 1000)
                    Application.DoEvents()
                Loop
                Return ResponseSaved
            Else 'Two wire
                ' In two-wire mode no reply is waited for: the loop just pauses 50 ms and Exit
                ' Function returns the default False. Callers that branch on the result therefore
                ' never parse a reply in this mode.
                EndTimer = Microsoft.VisualBasic.Timer
                Do While ((Microsoft.VisualBasic.Timer - EndTimer + 86400) Mod 86400) < 0.05
                    Application.DoEvents()
                Loop
            End If

            Exit Function

        End Function
#End Region

#Region "camera setup"
        ''' <summary>
        ''' Chooses what the next PotTest call does; the step values are listed there.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

            PotTestControl = Control

        End Sub
        Public Function MaxPreset() As Integer Implements Control.MaxPreset

            Return MaxPresetNo

        End Function
        ''' <summary>
        ''' Sends "L" with the preset number in hex. A reply is waited for, up to DefaultWait ms,
        ''' only with two-wire off; in two-wire mode the method skips even the fixed 50 ms pause
        ''' WaitForResponse would add.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

            'Goes to the previously learned preset number

            Data = "L" & Utils.CharToHex(Preset)
            Send(Data)
            If My.Forms.CamsetSettings.TwoWire.Checked = False Then
                WaitForResponse(My.Forms.Camset.DefaultWait)
            End If

            Exit Sub

        End Sub
        ''' <summary>
        ''' Sends "M" with a preset number in hex. Besides storing positions, this frame carries
        ''' most setting changes in the class: the reserved numbers from the constants block are
        ''' passed here, for example PanReverseOn sends the frame for &amp;H52. Like GotoPreset, it
        ''' waits for a reply only when two-wire mode is off.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

            ' Learns a new position to the specified Preset

            Data = "M" & Utils.CharToHex(Preset)
            Send(Data)
            If My.Forms.CamsetSettings.TwoWire.Checked = False Then
                WaitForResponse(My.Forms.Camset.DefaultWait)
            End If

            Exit Sub

        End Sub
#End Region

#Region "control"
        ''' <summary>
        ''' Builds one full control frame from the motion flags and the live state of the
        ''' AuxQuickStart checkboxes and radios: "G", three flag bytes and two speed bytes. That is
        ''' eleven characters, the same length as the fixed frame TestCamComms sends. Every PTZ,
        ''' iris, focus and auxiliary method ends here, so each call resends the whole state rather
        ''' than just the change. Changing a form control alone sends nothing until the next call.
        ''' </summary>
        Public Sub ManualControl()

            Dim ControlBit As Integer   'Temp byte crated for NAND operation with hardcoded masks
            ' Perform Pan / Tilt / Zoom / Focus manual control
            Data = "G"
            ControlBit = &H0
            ' First byte, motion: bit 0 pan right, 1 pan on, 2 tilt down, 3 tilt on, 4 zoom out, 5
            ' zoom on, 6 focus far, 7 focus on. For example, Right plus Up gives 1 + 2 + 8 = &H0B.
            If PanRight = True Then
                ControlBit = ControlBit + &H1
            End If
            If PanOn = True Then
                ControlBit = ControlBit + &H2
            End If
            If TiltDown = True Then
                ControlBit = ControlBit + &H4
            End If
            If TiltOn = True Then
                ControlBit = ControlBit + &H8
            End If
            If ZoomOutBit = True Then
                ControlBit = ControlBit + &H10
            End If
            If ZoomOn = True Then
                ControlBit = ControlBit + &H20
            End If
            If FocusFarBit = True Then
                ControlBit = ControlBit + &H40
            End If
            If FocusOn = True Then
                ControlBit = ControlBit + &H80
            End If
            ' Each flag byte is added to the payload as hex through CharToHex.
            Data = Data & Utils.CharToHex(ControlBit)
            ControlBit = &H0
            ' Second byte: bit 0 auto pan, bit 1 set when slow zoom is not ticked, bits 4 and 5
            ' for the iris.
            If My.Forms.AuxQuickStart.AutoPanCheck.Checked = True Then
                ControlBit = ControlBit + &H1
            End If
            If My.Forms.AuxQuickStart.SlowZoomCheck.Checked = False Then
                ControlBit = ControlBit + &H2
            End If
            ' The auto iris radio sets both iris bits (&H30) and overrides any manual iris drive.
            ' Otherwise close gives &H10 and open gives &H20, and with StopIris set neither bit is
            ' sent.
            If My.Forms.AuxQuickStart.AutoIrisRadio.Checked = True Then
                ControlBit = ControlBit + &H30
            ElseIf StopIris = False Then
                If CloseIris = True Then
                    ControlBit = ControlBit + &H10
                Else
                    ControlBit = ControlBit + &H20
                End If
            End If
            Data = Data & Utils.CharToHex(ControlBit)
            ControlBit = &H0
            ' Third byte, all from form state: manual focus 1, digital zoom 2, manual iris 4, IR
            ' &H18 (two bits), washer &H20, wiper &H40, PTZ scale &H80.
            If My.Forms.AuxQuickStart.ManualFocusRadio.Checked = True Then
                ControlBit = ControlBit + &H1
            End If
            If My.Forms.AuxQuickStart.DZCheck.Checked = True Then
                ControlBit = ControlBit + &H2
            End If
            If My.Forms.AuxQuickStart.ManualIrisRadio.Checked = True Then
                ControlBit = ControlBit + &H4
            End If
            If My.Forms.AuxQuickStart.IRCheck.Checked = True Then
                ControlBit = ControlBit + &H18
            End If
            If My.Forms.AuxQuickStart.WasherCheck.Checked = True Then
                ControlBit = ControlBit + &H20
            End If
            If My.Forms.AuxQuickStart.WiperCheck.Checked = True Then
                ControlBit = ControlBit + &H40
            End If
            If My.Forms.AuxQuickStart.PTZScaleCheck.Checked = True Then
                ControlBit = ControlBit + &H80
            End If
            Data = Data & Utils.CharToHex(ControlBit)
            ' Speed bytes go out only for axes that are on. A stopped axis sends "00", which
            ' ScaleSpeed never produces because its minimum is 1.
            If PanOn = True Then
                Data = Data & Utils.CharToHex(ScaleSpeed(PanSpeed))
            Else
                Data = Data & "00"
            End If
            If TiltOn = True Then
                Data = Data & Utils.CharToHex(ScaleSpeed(TiltSpeed))
            Else
                Data = Data & "00"
            End If
            Send(Data)
            If My.Forms.CamsetSettings.TwoWire.Checked = False Then
                WaitForResponse(My.Forms.Camset.DefaultWait)
            End If

        End Sub
        ''' <summary>
        ''' Converts a speed percentage to a byte value: 2.55 times the percentage, rounded by CInt
        ''' with ties to even, then clamped to 1 to 255. 50 gives 127.5, rounded to 128; 0 gives 0,
        ''' raised to 1; 120 gives 306, capped at 255. The local HexSpeed hides the string field of
        ''' the same name.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            Dim HexSpeed As Integer
            HexSpeed = CInt(2.55 * SpeedPercent)
            If HexSpeed < 1 Then
                HexSpeed = 1
            End If
            If HexSpeed > MaxSpeed Then
                HexSpeed = MaxSpeed
            End If
            Return (HexSpeed)

        End Function
        ''' <summary>
        ''' Frames the payload and transmits it: a line feed, the unit address from
        ''' Camset.CurrentAddress in hex, a hex size, one direction digit, the payload and a
        ''' checksum character. The size is the payload length plus 7, which covers the whole frame
        ''' when the address and size fields take two characters each. ReceiveData reads the unit's
        ''' replies with the same size field at characters 4 and 5.
        ''' </summary>
        Public Sub Send(ByVal Data As String)

            'Add the checksum and send
            Dim CalculatedCS As Integer
            Dim PostString As Integer
            Dim myCommand As String
            Dim Dirn As Integer
            myCommand = Utils.CharToHex(CInt(Val(My.Forms.Camset.CurrentAddress.Text)))
            Dim Size As String
            Size = Utils.CharToHex(Len(Data) + 7)
            ' Direction digit: 6 for four-wire, 4 for half-duplex, 2 for two-wire. The checks run
            ' in that order, so the last checked option wins; if none is checked, Dirn stays 0 and
            ' "0" is sent.
            If My.Forms.CamsetSettings.FourWire.Checked Then
                Dirn = 6
            End If
            If My.Forms.CamsetSettings.HalfDuplex.Checked Then
                Dirn = 4
            End If
            If My.Forms.CamsetSettings.TwoWire.Checked Then
                Dirn = 2
            End If
            ' Format gives a one-character digit, which is why the size arithmetic counts the
            ' direction field as one.
            Data = vbLf & myCommand & Size & Format(Dirn) & Data

            CalculatedCS = 0
            ' The checksum is the XOR of every frame character, the leading line feed included,
            ' plus &H80. With all frame characters below 128 the XOR also stays below 128, so the
            ' checksum character falls in 128 to 255 and cannot be mistaken for the line feed that
            ' opens frames.
            For PostString = 1 To Len(Data)
                CalculatedCS = CalculatedCS Xor Asc(Mid(Data, PostString, 1))
            Next PostString
            Data = Data & Chr(CalculatedCS + &H80)
            Communications.Transmit(Data)
            Exit Sub

        End Sub
#End Region

#Region "move"
        ''' <summary>
        ''' Sets tilt on and upward, stores the speed and resends the full control frame. Pan, zoom
        ''' and focus flags set earlier stay in force.
        ''' </summary>
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up

            TiltOn = True
            TiltDown = False
            TiltSpeed = Speed
            ManualControl()

        End Sub
        ''' <summary>
        ''' Same as Up, but with the tilt-down bit set.
        ''' </summary>
        Public Sub Down(ByVal Speed As Integer) Implements Control.Down

            TiltOn = True
            TiltDown = True
            TiltSpeed = Speed
            ManualControl()

        End Sub
        ''' <summary>
        ''' Pan counterpart of Up. The stored PanSpeed is used only while PanOn stays True.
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
        ''' Clears every On flag and sets StopIris, then resends, so the frame carries zero speeds
        ''' and no motion or iris bits. Form-driven bits such as wiper or auto pan are still sent as
        ''' the controls show them.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic

            PanOn = False
            TiltOn = False
            ZoomOn = False
            StopIris = True
            FocusOn = False
            ManualControl()

        End Sub
#End Region

#Region "aux control"
        ''' <summary>
        ''' Zoom and focus flags latch like the pan and tilt ones, so zooming continues through
        ''' later commands until StopMic.
        ''' </summary>
        Public Sub ZoomIn() Implements Control.ZoomIn
            'Send the Zoom in command
            ZoomOn = True
            ZoomOutBit = False
            ManualControl()

        End Sub
        Public Sub ZoomOut() Implements Control.ZoomOut
            'Send the Zoom Out command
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

            'Send the Focus Far command
            FocusOn = True
            FocusFarBit = True
            ManualControl()

        End Sub
        ''' <summary>
        ''' Manual iris drive only reaches the frame while the AutoIris radio is unchecked; with it
        ''' checked, ManualControl sends &amp;H30 regardless of these flags.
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
#End Region

        ''' <summary>
        ''' These auxiliary methods only resend the control frame. The setting itself comes from the
        ''' AuxQuickStart control the caller has already changed, which ManualControl reads.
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

#Region "camera set up commands"
        ''' <summary>
        ''' Settings in this region go out as learn-preset frames carrying reserved numbers from the
        ''' constants block. Like LearnPreset, each waits for a reply only when two-wire mode is
        ''' off, and none checks the reply.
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
        ''' <summary>
        ''' Here enable is &amp;H32 and disable is &amp;H31, so the off code is the lower number, as
        ''' it is for the ON/OFF preset pairs in the constants block.
        ''' </summary>
        Public Sub DigitalZoomOn() Implements Control.DigitalZoomOn

            Call LearnPreset(DIGITAL_ZOOM_ENABLE)

        End Sub
        Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff

            Call LearnPreset(DIGITAL_ZOOM_DISABLE)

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

            Call LearnPreset(PHOTOCELL_IR_ON_PRESET)

        End Sub
        Public Sub PhotocellIROff() Implements Control.PhotocellIROff

            Call LearnPreset(PHOTOCELL_IR_OFF_PRESET)

        End Sub
        ''' <summary>
        ''' The camera power commands send a fixed "r" payload and, unlike the learn-preset
        ''' settings, do not wait for any reply.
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
#End Region

#Region "timers and statistics"
        ''' <summary>
        ''' Queries six readings one at a time with "~00" to "~05" and writes each to its label when
        ''' a reply arrives; a missed reply leaves that label as it was. Each value is four hex
        ''' digits at position 8, in tenths. Temperatures are then offset by 40, so "0230" = 560
        ''' shows 16; humidity "01F4" = 500 shows 50.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity

            Dim CurrentItem As Byte
            For CurrentItem = 0 To 5
                ' Hex of a value below 16 is a single digit, so the "~0" prefix makes every item
                ' code two characters.
                Data = "~0" & Hex(CurrentItem)
                Send(Data)
                If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                    Select Case CurrentItem
                        Case 0
                            My.Forms.TemperatureTimers.CurrentTempLabel.Text = CStr((Val("&H" & Mid(Response, 8, 4)) / 10) - 40)
                        Case 1
                            My.Forms.TemperatureTimers.MaxTempLabel.Text = CStr((Val("&H" & Mid(Response, 8, 4)) / 10) - 40)
                        Case 2
                            My.Forms.TemperatureTimers.MinTempLabel.Text = CStr((Val("&H" & Mid(Response, 8, 4)) / 10) - 40)
                        Case 3
                            My.Forms.TemperatureTimers.CurrentHumidityLabel.Text = CStr((Val("&H" & Mid(Response, 8, 4)) / 10))
                        Case 4
                            My.Forms.TemperatureTimers.MaxHumidityLabel.Text = CStr((Val("&H" & Mid(Response, 8, 4)) / 10))
                        Case 5
                            My.Forms.TemperatureTimers.MinHumidityLabel.Text = CStr((Val("&H" & Mid(Response, 8, 4)) / 10))
                    End Select
                End If
            Next CurrentItem

        End Sub
        ''' <summary>
        ''' Reads seven counters with "~07" to "~0D". Each reply has a four-digit count at 8, which
        ''' is split by seven into the W and D boxes, plus two-digit hours, minutes and seconds at
        ''' 12, 14 and 16, each shown with two digits. For example, a count of "000F" = 15 shows 02
        ''' and 01.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers

            Dim CurrentItem As Byte

            For CurrentItem = &H7 To &HD
                Data = "~0" & Hex(CurrentItem)
                Send(Data)
                If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                    Select Case CurrentItem
                        Case &H7
                            ' CLng before \ makes the split an integer division; the Mod line
                            ' works on the Double from Val, which gives the same remainder for
                            ' whole numbers.
                            My.Forms.TemperatureTimers.SinceBuiltW.Text = Format(CLng(Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                            My.Forms.TemperatureTimers.SinceBuiltD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            My.Forms.TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            My.Forms.TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            My.Forms.TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case &H8
                            My.Forms.TemperatureTimers.OnTourW.Text = Format(CLng(Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                            My.Forms.TemperatureTimers.OnTourD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            My.Forms.TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            My.Forms.TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            My.Forms.TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case &H9
                            My.Forms.TemperatureTimers.PanningW.Text = Format(CLng(Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                            My.Forms.TemperatureTimers.PanningD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            My.Forms.TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            My.Forms.TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            My.Forms.TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case &HA
                            My.Forms.TemperatureTimers.TiltingW.Text = Format(CLng(Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                            My.Forms.TemperatureTimers.TiltingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            My.Forms.TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            My.Forms.TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            My.Forms.TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case &HB
                            My.Forms.TemperatureTimers.StationaryW.Text = Format(CLng(Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                            My.Forms.TemperatureTimers.StationaryD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            My.Forms.TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            My.Forms.TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            My.Forms.TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case &HC
                            My.Forms.TemperatureTimers.WipingW.Text = Format(CLng(Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                            My.Forms.TemperatureTimers.WipingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            My.Forms.TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            My.Forms.TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            My.Forms.TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case &HD
                            My.Forms.TemperatureTimers.IRW.Text = Format(CLng(Val("&H" & Mid(Response, 8, 4))) \ 7, "0#")
                            My.Forms.TemperatureTimers.IRD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            My.Forms.TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            My.Forms.TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            My.Forms.TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    End Select
                End If
            Next CurrentItem

        End Sub
        ''' <summary>
        ''' Uses item 6, the one code that neither GetTempHumidity nor GetTimers reads, and sends it
        ''' without waiting for a reply.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics

            Data = "~06"
            Send(Data)

        End Sub
#End Region

#Region "serial no"
        ''' <summary>
        ''' Sends "[00" followed by the ASCII code of each digit in hex, so "12" becomes "[003132".
        ''' Any non-digit shows a message and nothing is sent; an empty string sends "[00" alone.
        ''' </summary>
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

            Data = "[00"
            Dim CurrentChar As Byte
            For CurrentChar = 1 To Len(Serial)
                If Mid(Serial, CurrentChar, 1) Like "[0-9]" Then
                    Data = Data & Hex(Asc(Mid(Serial, CurrentChar, 1)))
                Else
                    MsgBox("Invalid Serial Number", 0, "Error")
                    Exit Sub
                End If
            Next CurrentChar
            Send(Data)

        End Sub
        ''' <summary>
        ''' Empties the box, sends "[01" and, on a reply, turns nine two-digit hex codes at
        ''' positions 8, 10 and so on up to 24 back into characters, the reverse of
        ''' SetSerialNumber's encoding. Without a reply the box stays empty.
        ''' </summary>
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

            Dim CurrentChar As Byte
            My.Forms.SettingsSerialNumber.SerialNoText.Text = Nothing
            Data = "[01"
            Send(Data)
            If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                For CurrentChar = 0 To 8
                    My.Forms.SettingsSerialNumber.SerialNoText.AppendText(Chr(Val("&H" & Mid(Response, 8 + (CurrentChar * 2), 2))))
                Next CurrentChar
            End If

        End Sub
#End Region

#Region "intermittent alarms"
        ''' <summary>
        ''' AlarmNo 1 maps to preset 24 and AlarmNo 8 to 31; AlarmNo 0 would map to 23.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub
#End Region

#Region "multiple darkwater zip"
        ''' <summary>
        ''' Sends "-01" with the value and waits without checking the reply. GetMicStatus fills
        ''' MinShutterList from the byte at reply position 16.
        ''' </summary>
        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            'Set the minimum shutter that camera can get to in lowlight
            Data = "-01" & Utils.CharToHex(ShutterSpeed)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        ''' <summary>
        ''' Gain counterpart of SetupIntShutter using "-02"; GetMicStatus fills MaxGainList from the
        ''' byte at position 18.
        ''' </summary>
        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
            Data = "-02" & Utils.CharToHex(Gain)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
#End Region
        Public Sub LearnWashPos() Implements Control.LearnWashPos
            'Learns the wash position on a Mirilio Mic 400
            LearnPreset(WASHWIPE_PRESET)
        End Sub

        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            ' learns the Auto alarm pos to preset 33
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub
        ''' <summary>
        ''' Preset 96 is a command, not a stored position, and is sent through the learn frame like
        ''' the other settings.
        ''' </summary>
        Public Sub FindEndStops() Implements Control.FindEndStops
            ' Runs a full check on the camera end stops / soft stops
            LearnPreset(FIND_END_STOPS)
        End Sub
        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
            LearnPreset(SHOW_STARTUP_MESS)
        End Sub
        ''' <summary>
        ''' Sends "u" with the relay byte as given and waits, without checking the reply.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            'Relay data to activate the relays (Follows normal Control Application format)
            Data = "u" & Utils.CharToHex(RelayData)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)
        End Sub
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
            'A different method used on the Mirilio camera
            Data = "r8101041901FF"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)
        End Sub
        ''' <summary>
        ''' Sends "!" with two bytes and waits. GetMicStatus shows the unit's current values for
        ''' these from positions 22 and 24 in the same two text boxes.
        ''' </summary>
        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            Data = "!" & Utils.CharToHex(Inactivity) & Utils.CharToHex(Period)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)
        End Sub
        Public Sub SSTopLeft() Implements Control.SSTopLeft
            LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
        End Sub
        Public Sub SSBottomRight() Implements Control.SSBottomRight
            LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
        End Sub
        Public Sub NDZTopLeft() Implements Control.NDZTopLeft
            'TOP LEFT NON DWELL ZONE** Here should be a call to the learn Set Zone preset
            LearnPreset(NONDWELL_TOP_LEFT_PRESET)
        End Sub
        Public Sub NDZBottomRight() Implements Control.NDZBottomRight
            LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET)
        End Sub
        ''' <summary>
        ''' The privacy methods from here all send numbers from the &amp;H3D to &amp;H4B block
        ''' through LearnPreset.
        ''' </summary>
        Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
            LearnPreset(PRIVACY_REPLACE_ALL)
        End Sub
        Public Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff
            Call LearnPreset(PRIVACY_UNCOVER_ALL)
        End Sub
        Public Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn
            'Display the cross hair
            Call LearnPreset(PRIVACY_SHOW_CURSOR)
        End Sub
        Public Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff
            'hides the cross hair
            Call LearnPreset(PRIVACY_HIDE_CURSOR)
        End Sub
        Public Sub PrivacyMaskWholeScreen() Implements Control.PrivacyMaskWholeScreen
            Call LearnPreset(PRIVACY_SET_WHOLE)
        End Sub
        Public Sub PrivacyClearWholeScreen() Implements Control.PrivacyClearWholeScreen
            Call LearnPreset(PRIVACY_CLEAR_WHOLE)
        End Sub
        Public Sub PrivacySetCrosshair() Implements Control.PrivacySetCrosshair
            Call LearnPreset(PRIVACY_SET_CURSOR)
        End Sub
        Public Sub PrivacySetMaskType() Implements Control.PrivacySetMaskType
            Call LearnPreset(PRIVACY_SET_STYLE)
        End Sub
        Public Sub PrivacySetMaskPixel() Implements Control.PrivacySetMaskPixel
            Call LearnPreset(PRIVACY_SET_CENTRAL)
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
        ''' Sends "A" with two raw bytes as hex and waits; the PrivacyConfiguration methods call it
        ''' in pairs.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

            Data = "A" & Utils.CharToHex(Byte1) & Utils.CharToHex(Byte2)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        ''' <summary>
        ''' Builds a "y" frame: caption type, a four-character row and column, a colour code, then
        ''' the text as two-digit character codes. Row and column come from the checked location
        ''' radio; if several are checked, the later test wins. Without any checked radio, location
        ''' and colour default to top left and white. The frame is sent without waiting for a reply.
        ''' </summary>
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
            Dim CurrentChar As Byte
            Dim CaptionTypeHex, CaptionLocationTemp, CaptionColourHex, CaptionLocationHex, CaptionLength, CaptionByte3 As String
            CaptionLocationTemp = "0000"
            CaptionColourHex = "00"
            CaptionLocationHex = "00"
            CaptionTypeHex = Utils.CharToHex(CaptionType)
            ' A centred caption starts at column 12 minus half its length and a right-aligned one
            ' at 24 minus its length, so six characters sit at column 9 or 18. Rows are "00" for
            ' top, "05" for centre and "0A" for bottom.
            CaptionLength = Utils.CharToHex(12 - Len(Caption) / 2)
            CaptionByte3 = Utils.CharToHex(24 - Len(Caption))
            'SET UP LOCATION CODES
            If My.Forms.SettingsCaptions.CaptionLocationTopLeftRadio.Checked Then
                CaptionLocationTemp = "0000"
            End If
            If My.Forms.SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Then
                CaptionLocationTemp = "00" & CaptionLength
            End If
            If My.Forms.SettingsCaptions.CaptionLocationTopRightRadio.Checked Then
                CaptionLocationTemp = "00" & CaptionByte3
            End If
            If My.Forms.SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Then
                CaptionLocationTemp = "0500"
            End If
            If My.Forms.SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Then
                CaptionLocationTemp = "05" & CaptionLength
            End If
            If My.Forms.SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then
                CaptionLocationTemp = "05" & CaptionByte3
            End If
            If My.Forms.SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then
                CaptionLocationTemp = "0A00"
            End If
            If My.Forms.SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then
                CaptionLocationTemp = "0A" & CaptionLength
            End If
            If My.Forms.SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then
                CaptionLocationTemp = "0A" & CaptionByte3
            End If
            'NOW DO COLOUR CODES
            If My.Forms.SettingsCaptions.CaptionColourWhiteRadio.Checked Then
                CaptionColourHex = "00"
            End If
            If My.Forms.SettingsCaptions.CaptionColourYellowRadio.Checked Then
                CaptionColourHex = "01"
            End If
            If My.Forms.SettingsCaptions.CaptionColourPurpleRadio.Checked Then
                CaptionColourHex = "02"
            End If
            If My.Forms.SettingsCaptions.CaptionColourRedRadio.Checked Then
                CaptionColourHex = "03"
            End If
            If My.Forms.SettingsCaptions.CaptionColourCyanRadio.Checked Then
                CaptionColourHex = "04"
            End If
            If My.Forms.SettingsCaptions.CaptionColourGreenRadio.Checked Then
                CaptionColourHex = "05"
            End If
            If My.Forms.SettingsCaptions.CaptionColourBlueRadio.Checked Then
                CaptionColourHex = "06"
            End If
            'NOW FOR THE TEXT FOR THE CAPTION
            Dim TempText As String = Nothing
            ' Character codes: A to Z become 0 to 25, digits 1 to 9 become 30 to 38 (Asc minus
            ' 19), 0 becomes &H27 = 39, just after 9, punctuation follows the table below, and
            ' anything else becomes the space code &H1B.
            For CurrentChar = 1 To Len(Caption)
                If Mid(Caption, CurrentChar, 1) Like "[A-Z]" Then
                    CaptionLocationHex = Utils.CharToHex((Asc(Mid(Caption, CurrentChar, 1)) - &H41))
                ElseIf (Mid(Caption, CurrentChar, 1) Like "[1-9]") Then
                    CaptionLocationHex = Utils.CharToHex((Asc(Mid(Caption, CurrentChar, 1)) - 19))
                Else
                    Select Case Mid(Caption, CurrentChar, 1)
                        Case "0"
                            CaptionLocationHex = "27"
                        Case " "
                            CaptionLocationHex = "1B"
                        Case "-"
                            CaptionLocationHex = "4F"
                        Case "/"
                            CaptionLocationHex = "4E"
                        Case "."
                            CaptionLocationHex = "4C"
                        Case ","
                            CaptionLocationHex = "4D"
                        Case ":"
                            CaptionLocationHex = "4A"
                        Case "'"
                            CaptionLocationHex = "4B"
                        Case "?"
                            CaptionLocationHex = "1C"
                        Case "!"
                            CaptionLocationHex = "1D"
                        Case "&"
                            CaptionLocationHex = "1A"
                        Case Else
                            CaptionLocationHex = "1B"
                    End Select
                End If
                TempText = TempText & CaptionLocationHex
            Next
            'PAD TEXT WITH SPACES TO 20
            For CurrentChar = Len(TempText) \ 2 To 20
                TempText = TempText & "1B"
            Next
            Data = "y" & CaptionTypeHex & CaptionLocationTemp & CaptionColourHex & TempText
            Send(Data)
        End Sub
        ''' <summary>
        ''' Toggle commands carry no state: each send flips the setting on the unit and nothing is
        ''' read back.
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
        ''' Sends "B" with sector number, start and end as hex bytes; no reply is waited for.
        ''' </summary>
        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
            Data = "B" & Utils.CharToHex(SectorNo)
            Data = Data & Utils.CharToHex(SectorStart)
            Data = Data & Utils.CharToHex(SectorEnd)
            Send(Data)
        End Sub
        ''' <summary>
        ''' The on-screen data commands send fixed "r" payloads without waiting for a reply.
        ''' </summary>
        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            Data = "r8101041502FF"
            Send(Data)
        End Sub
        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            Data = "r8101041503FF"
            Send(Data)
        End Sub
        Public Sub DisplayMenu() Implements Control.DisplayMenu
            'Does the MIC 400 support this?

        End Sub
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            'Does the MIC 400 support this?

        End Sub
        ''' <summary>
        ''' Sends "Y" Reps times and scores each exchange. A reply that passes CheckCS counts as a
        ''' pass. A reply that fails the check, or a partial reply left in Response when the wait
        ''' ends, adds to Timeout, shown on the Fails line. No bytes at all adds to TestsFailed,
        ''' shown on the Time Outs line. The result box is rewritten after every attempt.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim Timeout As Integer = 0
            Dim CurrentTest As Integer
            Dim TestsPassed As Integer = 0
            Dim TestsFailed As Integer = 0
            Dim SensorStatus As Integer = 9
            TestCancelled = False
            For CurrentTest = 1 To Reps
                If TestCancelled = False Then
                    Data = "Y"
                    Send(Data)
                    If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                        If CheckCS(Response) Then
                            TestsPassed += 1
                        Else
                            Timeout += 1
                        End If
                    Else
                        ' WaitForResponse empties Response on entry, so any text here arrived
                        ' during this attempt without completing a reply.
                        If Len(Response) = 0 Then
                            TestsFailed += 1
                        Else
                            Timeout += 1
                        End If
                    End If
                    My.Forms.CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(CurrentTest) & vbCrLf
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(TestsPassed) & vbCrLf)
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(Timeout) & vbCrLf)
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TestsFailed))
                End If
            Next CurrentTest

        End Sub
        ''' <summary>
        ''' Same scoring as TestMicComms, using the fixed control frame "G3030000000". A reply that
        ''' passes the checksum but has "H" as its eighth character is counted on the Time Outs
        ''' line.
        ''' </summary>
        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
            Dim Timeout As Integer = 0
            Dim CurrentTest As Integer
            Dim TestsPassed As Integer = 0
            Dim TestsFailed As Integer = 0
            Dim SensorStatus As Integer = 9
            TestCancelled = False
            For CurrentTest = 1 To Reps
                If TestCancelled = False Then
                    Data = "G3030000000"
                    Send(Data)
                    If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                        If CheckCS(Response) Then
                            If Mid(Response, 8, 1) = "H" Then
                                TestsFailed += 1
                            Else
                                TestsPassed += 1
                            End If
                        Else
                            Timeout += 1
                        End If
                    Else
                        If Len(Response) = 0 Then
                            TestsFailed += 1
                        Else
                            Timeout += 1
                        End If
                    End If
                    My.Forms.CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(CurrentTest) & vbCrLf
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(TestsPassed) & vbCrLf)
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(Timeout) & vbCrLf)
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TestsFailed))
                End If
            Next CurrentTest

        End Sub
        ''' <summary>
        ''' Polls with "H", allowing 1000 ms per attempt. On a valid checksum it lists eight alarm
        ''' inputs from the hex byte at position 18, with bit n being alarm n + 1, so &amp;H05 shows
        ''' alarms 1 and 3 On. Failures are scored as in TestMicComms.
        ''' </summary>
        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
            Dim SensorCount As Byte
            Dim CurrentSensor As Byte
            Dim Timeout As Integer = 0
            Dim CurrentTest As Integer
            Dim TestsPassed As Integer = 0
            Dim TestsFailed As Integer = 0
            Dim SensorStatus As Integer = 20
            TestCancelled = False
            For CurrentTest = 1 To Reps
                If TestCancelled = False Then
                    Data = "H"
                    Send(Data)
                    If WaitForResponse(1000) Then
                        'Successful Test
                        If CheckCS(Response) Then
                            TestsPassed += 1
                            SensorCount = CByte(Val("&H" & Mid(Response, 18, 2)))
                            My.Forms.CommsTesting.CommsTestResults2Text.Text = Nothing
                            For CurrentSensor = 0 To 7
                                ' 2 ^ n is a Double; CLng turns it into an integer mask for And.
                                If (SensorCount And CLng((2 ^ (CurrentSensor)))) = 0 Then
                                    My.Forms.CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(CurrentSensor + 1) & " : Off" & vbCrLf)
                                Else
                                    My.Forms.CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(CurrentSensor + 1) & " : On" & vbCrLf)
                                End If
                            Next CurrentSensor
                        Else
                            'Might be a response, might not be!
                            Timeout += 1
                        End If
                    Else
                        If Len(Response) = 0 Then
                            TestsFailed += 1
                        Else
                            Timeout += 1
                        End If
                    End If
                    My.Forms.CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(CurrentTest) & vbCrLf
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(TestsPassed) & vbCrLf)
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(Timeout) & vbCrLf)
                    My.Forms.CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TestsFailed))
                End If
            Next CurrentTest


        End Sub
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest
            'Sets TestCancelled flag during a test so that tests can be aborted
            TestCancelled = True


        End Sub
        ''' <summary>
        ''' Scans addresses 1 to 254 by writing each one into Camset.CurrentAddress, which Send
        ''' reads for the frame address, and sending "Y". Each unit that answers is listed with ten
        ''' reply characters from position 8. The box is left at the last address tried, so later
        ''' commands go there until it is changed. Each silent address costs up to DefaultWait ms,
        ''' and in two-wire mode nothing is listed.
        ''' </summary>
        Public Sub DetectMics() Implements Control.DetectMics
            Dim CurrentAddress As Integer
            TestCancelled = False
            For CurrentAddress = 1 To 254
                If TestCancelled = False Then
                    Data = "Y"
                    My.Forms.Camset.CurrentAddress.Text = Format(CurrentAddress)
                    Send(Data)
                    If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                        My.Forms.CommsTesting.CommsTestResults2Text.AppendText("Addr " & Format(CurrentAddress) & " :: " & Mid(Response, 8, 10) & vbCrLf)
                    End If
                End If
            Next CurrentAddress


        End Sub
        ''' <summary>
        ''' The matrix commands share the letter "l": subcommand 01 carries an alarm number, or
        ''' zeros to disable, and 02 carries a channel in its last field. None of them waits for a
        ''' reply.
        ''' </summary>
        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
            Data = "l01" & Utils.CharToHex(Alarm) & "0000"
            Send(Data)
        End Sub
        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
            Data = "l01000000"
            Send(Data)
        End Sub
        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
            Data = "l020000" & Utils.CharToHex(Channel)
            Send(Data)
        End Sub
        ''' <summary>
        ''' Selects tour n by learning preset SET_TOUR1_PRESET + n - 1, so tour 1 learns &amp;H33,
        ''' then sends "T".
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
            Data = "T"
            Send(Data)
        End Sub
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            'DO NOT THINK MIC SUPPORTS THIS
        End Sub
        ''' <summary>
        ''' Selects the tour as StartPresetTour does, then sends preset lists in frames of eight:
        ''' "R00", dwell, string number and eight preset numbers, with 0 in any slot above
        ''' MaxPresetNo (the parameter, not the class constant). MaxPresetNo 10 sends string 0 with
        ''' presets 1 to 8 and string 1 with 9, 10 and six zeros. A multiple of eight, such as 16,
        ''' adds a third string of all zeros. Frames go out back to back with no reply waited for.
        ''' </summary>
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
            Dim SendPreset As Byte
            Dim StringNumber As Byte
            Dim CurrentPreset As Byte
            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
            'Programs a tour with as many presets as possible, it will program
            'Presets 1 upwards and reset the tour before the first preset repeats twice
            'regardless of the MaxPresetNo
            For StringNumber = 0 To (MaxPresetNo \ 8)
                Data = "R00" & Utils.CharToHex(Dwell) & Utils.CharToHex(StringNumber)
                For CurrentPreset = 1 To 8
                    SendPreset = CurrentPreset + (StringNumber * 8)
                    If SendPreset > MaxPresetNo Then
                        SendPreset = 0
                    End If
                    Data = Data & Utils.CharToHex(SendPreset)
                Next CurrentPreset
                Send(Data)
            Next StringNumber

        End Sub
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            'DO NOT THINK THE MIC SUPPORTS THIS
        End Sub
        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            'DO NOT THINK THE MIC SUPPORTS THIS
        End Sub
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            'DO NOT THINK THE MIC SUPPORTS THIS
        End Sub
        ''' <summary>
        ''' Sends "s" with the new address, framed to the address currently in
        ''' Camset.CurrentAddress. Zero needs confirmation, and Cancel returns False with nothing
        ''' sent. Anything above 254 is replaced by 1 and the settings box updated to match. The
        ''' frame is sent, a reply waited for, and the unchanged Data sent again. True is returned
        ''' whatever the unit replies, and CurrentAddress itself is not changed here.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Result As MsgBoxResult
            ChangeAddress = False
            If NewAddress = 0 Then
                Result = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Result = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If
            If NewAddress > 254 Then
                'The camera will not accept any address over 255 so we choose 1
                NewAddress = 1
                My.Forms.MicSettings.NewAddress.Text = "1"
                Result = MsgBox("Address value too high, setting to 1", 0, "Info")
            End If
            Data = "s" & Utils.CharToHex(NewAddress)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)
            Send(Data)
            ChangeAddress = True
        End Function
        ''' <summary>
        ''' Reset and factory defaults share "W" with different argument bytes; neither waits for a
        ''' reply.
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
        ''' Only the "Toggle 9600/4800" choice sends anything, as "q80"; other baud strings and
        ''' Protocol are ignored, and the host port is not reconfigured here.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            If BaudRate = "Toggle 9600/4800" Then
                Data = "q80" 'the command to toggle baud rate via a pelcop command
                Send(Data)
            End If
        End Sub

#Region "eeprom"
        ''' <summary>
        ''' Copies the unit's EEPROM to a text file with one address,value line per location.
        ''' "^000000" first asks for the size, read as four hex digits at position 8; without a
        ''' reply the method stops before opening the file. Reads then go in chunks of at most ten
        ''' locations, so 25 locations are read as 10, 10 and 5 starting at 0, 10 and 20. In
        ''' two-wire mode the size query never reports success, so the method stops at its first
        ''' message.
        ''' </summary>
        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
            Dim CurrentItem As Integer
            Dim CurrentData As Integer
            Dim NoOfItems As Integer
            Dim DataSize As Integer
            Dim EEPROMDataFileOut As System.IO.StreamWriter
            Dim ReadAttempts As Integer
            'FIND OUT THE MAXIMUM SIZE OF EEPROM AVAILABLE


            Data = "^000000"
            Send(Data)
            If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                NoOfItems = CInt(Val("&H" & Mid(Response, 8, 4)))
                CurrentItem = 0
                My.Forms.EEPROMCopier.EEPROMCopierProgress.Maximum = NoOfItems
                My.Forms.EEPROMCopier.EEPROMCopierProgress.Value = 0
            Else
                MsgBox("Did not receive response, check comms connections", 0, "Info")
                Exit Sub
            End If

            'Open the file to write
            EEPROMDataFileOut = New System.IO.StreamWriter(Filename, False)

            ReadAttempts = 0
            Do While (NoOfItems > 0)
                ' On a retry ReadAttempts is non-zero, so Data still holds the last read frame and
                ' is resent unchanged.
                If ReadAttempts = 0 Then 'Must be a new read otherwise do it again
                    If NoOfItems > &HA Then
                        DataSize = &HA
                    Else
                        DataSize = NoOfItems
                    End If
                    ' Read frame: "^01", the start address from IntToHex, then a one-byte count.
                    Data = "^01" & Utils.IntToHex(CurrentItem) & Utils.CharToHex(DataSize)
                End If
                Send(Data) 'Send EEPROM read Command
                If WaitForResponse(500) Then
                    ' Data starts at position 8 with two hex characters per location, so location
                    ' CurrentItem + k comes from characters 8 + 2k and 9 + 2k.
                    For CurrentData = 0 To DataSize - 1
                        'With the response save it to the disk
                        EEPROMDataFileOut.WriteLine(Utils.IntToHex(CurrentItem + CurrentData) & "," & Mid(Response, (CurrentData * 2) + 8, 2))
                    Next CurrentData
                    CurrentItem = CurrentItem + DataSize
                    NoOfItems = NoOfItems - DataSize
                    My.Forms.EEPROMCopier.EEPROMCopierProgress.Value = My.Forms.EEPROMCopier.EEPROMCopierProgress.Maximum - NoOfItems
                    ReadAttempts = 0
                Else
                    ' Each timeout pauses 500 ms; the sixth timeout in a row closes the file and
                    ' ends the copy, leaving the rows already written.
                    ReadAttempts += 1
                    My.Forms.Camset.Delay(500)
                    If ReadAttempts > 5 Then
                        MsgBox("Did not receive response, check comms connections", 0, "Info")
                        EEPROMDataFileOut.Close()
                        Exit Sub
                    End If
                End If
            Loop
            EEPROMDataFileOut.Close()

        End Sub
        ''' <summary>
        ''' Writes a file in DownloadEEPROM's format back to the unit. The file is read twice: once
        ''' to count lines for the progress bar and the loop length, then again to send chunks of up
        ''' to ten values with "^02", start address and count. Lines must run from address 0 upward
        ''' without gaps, because each line's first four characters must equal the expected address.
        ''' A mismatch stops with an error, and chunks already sent stay written.
        ''' </summary>
        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
            Dim NoOfItems As Integer
            Dim CurrentItem As Integer
            Dim DataSize As Integer
            Dim ValueString As String
            Dim ReadAttempts, BlankRecord As Integer
            Dim EEPROMDataFileIn As System.IO.StreamReader
            EEPROMDataFileIn = New System.IO.StreamReader(Filename, False)

            ' VB string comparison treats Nothing as an empty string, so a blank line ends the
            ' count just as end of file does, and only the lines before it are uploaded.
            Do While (EEPROMDataFileIn.ReadLine <> Nothing)
                NoOfItems += 1
            Loop
            EEPROMDataFileIn.Close()
            My.Forms.EEPROMCopier.EEPROMCopierProgress.Maximum = NoOfItems
            My.Forms.EEPROMCopier.EEPROMCopierProgress.Value = 0
            'MOVE BACK TO START OF FILE TO PERFORM ACTUAL LOAD
            EEPROMDataFileIn = New System.IO.StreamReader(Filename, False)
            CurrentItem = 0
            ReadAttempts = 0
            Do While (NoOfItems > 0)
                ' On a retry Data keeps the previous chunk, so no more lines are read and the same
                ' values are resent.
                If ReadAttempts = 0 Then
                    'Must be a new write otherwise use same command again
                    If NoOfItems > &HA Then
                        DataSize = &HA
                    Else
                        DataSize = NoOfItems
                    End If
                    Data = "^02" & Utils.IntToHex(CurrentItem) & Utils.CharToHex(DataSize)
                    For BlankRecord = 0 To DataSize - 1
                        ValueString = EEPROMDataFileIn.ReadLine
                        ' The comparison is numeric through Val, so the address field must parse
                        ' to the expected number; value characters 6 and 7 follow the comma at
                        ' position 5.
                        If CurrentItem + BlankRecord = Val("&H" & Mid(ValueString, 1, 4)) Then
                            Data = Data & Mid(ValueString, 6, 2)
                        Else
                            MsgBox("File Contains Errors", 0, "Error")
                            EEPROMDataFileIn.Close()
                            Exit Sub
                        End If
                    Next BlankRecord
                End If
                Send(Data) 'Send EEPROM copy Command
                If WaitForResponse(500) Then ' The response must be on the 1st byte
                    ' The unit signals success with "0" at position 8. Anything else is retried at
                    ' once, while missing replies are retried after a 500 ms pause. Both cases
                    ' share ReadAttempts, so the sixth failure in a row of either kind stops the
                    ' upload.
                    If Mid(Response, 8, 1) = "0" Then
                        CurrentItem = CurrentItem + DataSize
                        NoOfItems = NoOfItems - DataSize
                        My.Forms.EEPROMCopier.EEPROMCopierProgress.Value = My.Forms.EEPROMCopier.EEPROMCopierProgress.Maximum - NoOfItems
                        ReadAttempts = 0
                    Else
                        ReadAttempts += 1
                        If ReadAttempts > 5 Then
                            MsgBox("Mic reporting errors", 0, "Info")
                            EEPROMDataFileIn.Close()
                            Exit Sub
                        End If
                    End If
                Else
                    ReadAttempts += 1
                    My.Forms.Camset.Delay(500)
                    If ReadAttempts > 5 Then
                        MsgBox("Did not receive response, check comms connections", 0, "Info")
                        EEPROMDataFileIn.Close()
                        Exit Sub
                    End If
                End If
            Loop
            EEPROMDataFileIn.Close()

        End Sub
#End Region

#Region "Thermal"
        ''' <summary>
        ''' The thermal commands send fixed seven-character "+" payloads and wait without checking
        ''' the reply. Contrast, brightness and FFC period instead add a hex value to a prefix.
        ''' SetupForm disables the thermal controls for this driver.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

            Data = "+790000"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter

            Data = "+790001"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain

            Data = "+0A0000"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalLowGain() Implements Control.ThermalLowGain

            Data = "+0A0001"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalHighGain() Implements Control.ThermalHighGain

            Data = "+0A0002"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn

            Data = "+110003"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff

            Data = "+110000"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto

            Data = "+0B0001"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual

            Data = "+0B0000"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram

            Data = "+130000"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear

            Data = "+130005"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright

            Data = "+130001"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright

            Data = "+130002"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual

            Data = "+130003"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic

            Data = "+130006"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot

            Data = "+100000"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot

            Data = "+100001"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion

            Data = "+100002"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1

            Data = "+100005"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2

            Data = "+100006"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1

            Data = "+100008"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2

            Data = "+100009"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire

            Data = "+10000A"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia

            Data = "+100007"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow

            Data = "+100004"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow

            Data = "+100003"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        ''' <summary>
        ''' Contrast goes in one CharToHex byte after "+1400", while brightness and FFC period go in
        ''' IntToHex fields after their three-character prefixes.
        ''' </summary>
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

            Data = "+1400" & Utils.CharToHex(Contrast)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

            Data = "+15" & Utils.IntToHex(Brightness)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

            Data = "+0C"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod

            Data = "+0D" & Utils.IntToHex(FFCPeriod)
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)

        End Sub
#End Region

        ''' <summary>
        ''' Turns a typed string of hex pairs into payload characters and sends them through Send,
        ''' which adds the framing. Pairs must be exactly two characters from 0-9 and A-F, separated
        ''' by exactly one other character, with nothing before the first pair or after the last:
        ''' "47 30 31" sends "G01". A doubled, leading or trailing separator or a lone digit aborts
        ''' with a message, as does a value outside 21 to 126 decimal. Nothing is sent unless the
        ''' whole string parses.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim HexCommand As String = Nothing
            Dim Value As Integer
            Data = Nothing 'Ensures no ASCII strings can be sent which would upset the LOGO DVR
            For Value = 1 To Len(Command)
                If IsNumeric(Mid(Command, Value, 1)) Or (Mid(Command, Value, 1) Like "[A-F]") Then
                    HexCommand = HexCommand & Mid(Command, Value, 1)
                Else
                    If Len(HexCommand) <> 2 Then
                        MsgBox("Incorrectly Formated Command", 0, "Info")
                        Exit Sub
                    End If
                    If Val("&H" & HexCommand) >= 21 And Val("&H" & HexCommand) <= 126 Then
                        Data = Data & Chr(Val("&H" & HexCommand))
                        HexCommand = Nothing
                    Else
                        MsgBox("Invalid Hex Values", 0, "Info")
                        Exit Sub
                    End If
                End If
            Next Value

            'SEND WHAT IS LEFT OVER
            If Len(HexCommand) <> 2 Then
                MsgBox("Incorrectly Formated Command", 0, "Info")
                Exit Sub
            End If
            If Val("&H" & HexCommand) >= 21 And Val("&H" & HexCommand) <= 126 Then
                Data = Data & Chr(Val("&H" & HexCommand))
                HexCommand = Nothing
                Send(Data)
            Else
                MsgBox("Invalid Hex Values", 0, "Info")
                Exit Sub
            End If

        End Sub
        ''' <summary>
        ''' Prepares the shared forms for this driver. It opens the port with 9600, odd parity, 8
        ''' and 1, then enables or disables each control for this driver's feature set. The thermal,
        ''' extended privacy, serial number, EEPROM copier and aux remap controls end up disabled.
        ''' EnableListChanges is False for the whole run and set True only at the end, so the baud
        ''' list rebuilt midway is filled while it is off.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            My.Forms.Camset.EnableListChanges = False
            'To use this control you must call this subroutine at start up to ensure all the main buttons and features are displayed
            My.Forms.Camset.SetupCommPort(9600, Parity.Odd, 8, 1)
            My.Forms.Camset.ConfigureMicCommsButton.Enabled = True
            My.Forms.SettingsControl.SSBottomRightButton.Enabled = True
            My.Forms.SettingsControl.SSTopLeftButton.Enabled = True
            My.Forms.SettingsControl.ClearSoftStopsButton.Enabled = True
            My.Forms.SettingsControl.ClearNonDwellButton.Enabled = True
            My.Forms.SettingsControl.NDZBottomRightButton.Enabled = True
            My.Forms.SettingsControl.NDZTopLeftButton.Enabled = True
            My.Forms.PresetsTours.StartTourButton.Enabled = True
            My.Forms.PresetsTours.PresetTourNumberText.Enabled = True
            My.Forms.PresetsTours.TourMethod2DwellText.Enabled = False
            My.Forms.PresetsTours.TourMethod2SpeedText.Enabled = False
            My.Forms.PresetsTours.TourMethod2PresetText.Enabled = False
            My.Forms.PresetsTours.StopRecordingTourButton.Enabled = False
            My.Forms.PresetsTours.AddTourPointButton.Enabled = False
            My.Forms.PresetsTours.StartRecordingTourButton.Enabled = False
            My.Forms.PresetsTours.SetTourButton.Enabled = True
            My.Forms.PresetsTours.TourMethod1DwellText.Enabled = True
            My.Forms.PresetsTours.TourMethod1PresetText.Enabled = True
            My.Forms.PresetsTours.LearnAllPresetsButton.Enabled = True
            My.Forms.PresetsTours.PresetNumberButton.Enabled = True
            My.Forms.PresetsTours.GotoPresetButton.Enabled = True
            My.Forms.PresetsTours.LearnPresetButton.Enabled = True
            My.Forms.PresetsTours.PresetNumberText.Enabled = True
            My.Forms.MicSettings.MicBaudRateList.Enabled = True
            My.Forms.CamsetSettings.TwoWire.Enabled = True
            My.Forms.CamsetSettings.HalfDuplex.Enabled = True
            My.Forms.CamsetSettings.FourWire.Enabled = True
            My.Forms.AuxQuickStart.MenuButton.Enabled = False
            My.Forms.PTZControls.UpButton.Enabled = True
            My.Forms.PTZControls.ZoomOutButton.Enabled = True
            My.Forms.PTZControls.ZoomInButton.Enabled = True
            My.Forms.AuxQuickStart.OnScreenDataCheck.Enabled = True
            My.Forms.AuxQuickStart.AutoPanCheck.Enabled = True
            My.Forms.AuxQuickStart.DZCheck.Enabled = True
            My.Forms.AuxQuickStart.IRCheck.Enabled = True
            My.Forms.AuxQuickStart.WasherCheck.Enabled = True
            My.Forms.AuxQuickStart.WiperCheck.Enabled = True
            My.Forms.AuxQuickStart.PTZScaleCheck.Enabled = True
            My.Forms.AuxQuickStart.SlowZoomCheck.Enabled = True
            My.Forms.AuxQuickStart.AutoFocusRadio.Enabled = True
            My.Forms.AuxQuickStart.FocusFarButton.Enabled = True
            My.Forms.AuxQuickStart.FocusNearButton.Enabled = True
            My.Forms.AuxQuickStart.ManualFocusRadio.Enabled = True
            My.Forms.AuxQuickStart.IrisControls.Enabled = True
            My.Forms.AuxQuickStart.IrisCloseButton.Enabled = True
            My.Forms.AuxQuickStart.IrisOpenButton.Enabled = True
            My.Forms.AuxQuickStart.ManualIrisRadio.Enabled = True
            My.Forms.AuxQuickStart.AutoIrisRadio.Enabled = True
            My.Forms.PTZControls.SpeedTrackBar.Enabled = True
            My.Forms.PTZControls.StopButton.Enabled = True
            My.Forms.PTZControls.DownButton.Enabled = True
            My.Forms.PTZControls.RightButton.Enabled = True
            My.Forms.PTZControls.LeftButton.Enabled = True
            My.Forms.Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
            My.Forms.Camset.ShowBootMessageToolStripMenuItem.Enabled = True
            My.Forms.Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
            My.Forms.Camset.ResetMICToolStripMenuItem.Enabled = True
            My.Forms.MicSettings.NewAddress.Enabled = True
            My.Forms.Camset.CurrentAddress.Enabled = True
            My.Forms.Camset.SiteText.Visible = False
            My.Forms.Camset.SiteLabel.Visible = False
            ' The baud list offers only 4800 and 9600, the two rates SetMicComms toggles between,
            ' and selects 9600 to match the port opened above.
            My.Forms.Camset.CamsetBaudRateList.Enabled = True
            My.Forms.Camset.CamsetBaudRateList.Items.Clear()
            My.Forms.Camset.CamsetBaudRateList.Items.Add("4800")
            My.Forms.Camset.CamsetBaudRateList.Items.Add("9600")
            My.Forms.Camset.CamsetBaudRateList.SelectedItem = "9600"
            'Move on to the presets and tours
            My.Forms.PresetsTours.PlayTourButton.Enabled = False
            My.Forms.PresetsTours.PatternTourNumberText.Enabled = False
            My.Forms.MicSettings.MicProtocolList.Enabled = False
            My.Forms.AuxQuickStart.AuxValueText.Enabled = False
            My.Forms.AuxQuickStart.AuxOnButton.Enabled = False
            My.Forms.AuxQuickStart.AuxOffButton.Enabled = False
            My.Forms.SettingsCamera.ApplyLensRecalButton.Enabled = True
            My.Forms.SettingsCamera.LensRecalPeriodText.Enabled = True
            My.Forms.SettingsCamera.LensRecalInactivityText.Enabled = True
            My.Forms.SettingsCamera.RecalibrateNowButton.Enabled = True
            My.Forms.SettingsControl.PanReverseOffRadio.Enabled = True
            My.Forms.SettingsControl.PanReverseOnRadio.Enabled = True
            My.Forms.SettingsControl.PanReverseOnRadio.Text = "On"
            My.Forms.SettingsControl.PanReverseOffRadio.Visible = True
            My.Forms.SettingsControl.TiltReverseOffRadio.Enabled = True
            My.Forms.SettingsControl.TiltReverseOffRadio.Visible = True
            My.Forms.SettingsControl.TiltReverseOnRadio.Enabled = True
            My.Forms.SettingsControl.TiltReverseOnRadio.Text = "On"
            My.Forms.SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
            My.Forms.SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True
            My.Forms.SettingsControl.ImageFlipOffRadio.Enabled = True
            My.Forms.SettingsControl.ImageFlipOnRadio.Enabled = True
            My.Forms.SettingsControl.ImageFlipOffRadio.Visible = True
            My.Forms.SettingsControl.ImageFlipOnRadio.Text = "On"
            My.Forms.SettingsControl.WashwipeOffRadio.Enabled = True
            My.Forms.SettingsControl.WashwipeOnRadio.Enabled = True
            My.Forms.SettingsAlarm.AutoAlarmOffRadio.Enabled = True
            My.Forms.SettingsAlarm.AutoAlarmOnRadio.Enabled = True
            My.Forms.SettingsCamera.DigitalZoomOffRadio.Enabled = True
            My.Forms.SettingsCamera.DigitalZoomOnRadio.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmOffRadio.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmOnRadio.Enabled = True
            My.Forms.SettingsControl.AutoFlipOffRadio.Enabled = False
            My.Forms.SettingsControl.AutoFlipOnRadio.Enabled = False
            My.Forms.SettingsControl.EFlipOffRadio.Enabled = False
            My.Forms.SettingsControl.EFlipOnRadio.Enabled = False
            My.Forms.SettingsIRLowlight.PhotocellIROffRadio.Enabled = True
            My.Forms.SettingsIRLowlight.PhotocellIROnRadio.Enabled = True
            My.Forms.SettingsIRLowlight.AutoIROffRadio.Enabled = True
            My.Forms.SettingsIRLowlight.AutoIROnRadio.Enabled = True
            My.Forms.SettingsCamera.CameraPowerOffRadio.Enabled = True
            My.Forms.SettingsCamera.CameraPowerOnRadio.Enabled = True
            My.Forms.SettingsIRLowlight.MaxGainList.Enabled = True
            My.Forms.SettingsIRLowlight.MinShutterList.Enabled = True
            My.Forms.DefaultLoader.LoadFactoryDefaults.Enabled = False
            My.Forms.SettingsControl.FindEndStopsButton.Enabled = True
            My.Forms.SettingsAlarm.LearnAlarmPosButton.Enabled = True
            My.Forms.SettingsControl.LearnWashPosButton.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos2.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos1.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos3.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos4.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos5.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos6.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos12.Enabled = False
            My.Forms.SettingsAlarm.MultiAlarmPos7.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos11.Enabled = False
            My.Forms.SettingsAlarm.MultiAlarmPos8.Enabled = True
            My.Forms.SettingsAlarm.MultiAlarmPos10.Enabled = False
            My.Forms.SettingsAlarm.MultiAlarmPos9.Enabled = False
            My.Forms.SettingsAlarm.SetAlarmRelaysButton.Enabled = True
            My.Forms.SettingsAlarm.ReArm60Radio.Enabled = True
            My.Forms.SettingsAlarm.ReArm10Radio.Enabled = True
            My.Forms.SettingsAlarm.ReArm5Radio.Enabled = True
            My.Forms.SettingsAlarm.ReArm1Radio.Enabled = True
            My.Forms.SettingsAlarm.Relay2NormClosedRadio.Enabled = True
            My.Forms.SettingsAlarm.Relay2NormOpenRadio.Enabled = True
            My.Forms.SettingsAlarm.Relay1NormClosedRadio.Enabled = True
            My.Forms.SettingsAlarm.Relay1NormOpenRadio.Enabled = True
            My.Forms.SettingsAlarm.Relay2Alarms1to8Radio.Enabled = True
            My.Forms.SettingsAlarm.Relay2Alarms5to8Radio.Enabled = True
            My.Forms.SettingsAlarm.Relay1Alarms1to8Radio.Enabled = True
            My.Forms.SettingsAlarm.Relay1Alarms1to4Radio.Enabled = True
            My.Forms.SettingsControl.AutoHomeOffRadio.Enabled = True
            My.Forms.SettingsControl.HomeToTourRadio.Enabled = True
            My.Forms.SettingsControl.HomeToPatternRadio.Enabled = False
            My.Forms.SettingsControl.HomeToPresetRadio.Enabled = True
            My.Forms.SettingsControl.SetHomeTimeButton.Enabled = False
            My.Forms.SettingsControl.HomeSecondsText.Enabled = False
            My.Forms.SettingsControl.HomeMinutesText.Enabled = False
            My.Forms.DefaultLoader.GetMicSettings.Enabled = False
            My.Forms.DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
            My.Forms.DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
            My.Forms.DefaultLoader.SaveDefaultsButton.Enabled = True
            My.Forms.DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True
            My.Forms.SettingsControl.LearnHomePositionButton.Enabled = True
            My.Forms.SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
            My.Forms.SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True
            My.Forms.MotorTestMain.MotorTestClearButton.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestGoPreset2Button.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestGoPreset1Button.Enabled = True
            My.Forms.MotorTestPTZ.LatchPTZCheckbox.Enabled = True
            My.Forms.MotorTestMain.PSULevelLabel.Enabled = True
            My.Forms.MotorTestSettings.MotorTest6EControlCardRadio.Enabled = True
            My.Forms.MotorTestSettings.MotorTest6ControlCardRadio.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestPreset2Button.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestPreset1Button.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestUpButton.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestSpeedTrackBar.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestStopButton.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestDownButton.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestRightButton.Enabled = True
            My.Forms.MotorTestPTZ.MotorTestLeftButton.Enabled = True
            My.Forms.MotorTestMain.MotorTestStopTestButton.Enabled = True
            My.Forms.MotorTestMain.MotorTestStartButton.Enabled = True
            My.Forms.MotorTestMain.MotorTestSaveData.Enabled = True
            My.Forms.MotorTestMain.MotorTestResetMeasurementsButton.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckAverageTiltPWM.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckAveragePanPWM.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckMaxPanPWM.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckMaxTiltPWM.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckMinPanPWM.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckMinTiltPWM.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckPanPosition.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckPanPWM.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckPSULevel.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckTiltPosition.Enabled = True
            My.Forms.MotorTestSettings.MotorTestTracesCheckTiltPWM.Enabled = True
            ' The rotation analyser mode is also set to automatic here, not just enabled.
            My.Forms.RotationAnalyser.TestModeAutoRadio.Checked = True
            My.Forms.RotationAnalyser.TestModeAutoRadio.Enabled = True
            My.Forms.RotationAnalyser.TestModeManualRadio.Enabled = True
            My.Forms.RotationAnalyser.RotationAnalyserStart.Enabled = True
            My.Forms.RotationAnalyser.RotationAnalyserStop.Enabled = True
            My.Forms.SettingsCaptions.ToggleCaptionModeButton.Enabled = True
            My.Forms.SettingsCaptions.SetPresetCapButton.Enabled = True
            My.Forms.SettingsCaptions.PresetCaptionNoText.Enabled = True
            My.Forms.SettingsCaptions.SetAllPresetCapButton.Enabled = True
            My.Forms.SettingsCaptions.ClearAllPresetCapButton.Enabled = True
            My.Forms.SettingsCaptions.SetSectorInfoButton.Enabled = True
            My.Forms.SettingsCaptions.SectorEndText.Enabled = True
            My.Forms.SettingsCaptions.SectorStartText.Enabled = True
            My.Forms.SettingsCaptions.SectorNoText.Enabled = True
            My.Forms.SettingsCaptions.SectorCaptionsBasicSetup.Enabled = True
            My.Forms.SettingsCaptions.ToggleCaptionsButton.Enabled = True
            My.Forms.SettingsCaptions.SetDefaultCapButton.Enabled = True
            My.Forms.SettingsCaptions.CaptionColourBlueRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionColourGreenRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionColourCyanRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionColourRedRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionColourPurpleRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionColourYellowRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionColourWhiteRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationBottomRightRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationBottomMiddleRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationBottomLeftRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationCentreRightRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationCentreMiddleRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationCentreLeftRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationTopRightRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationTopMiddleRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionLocationTopLeftRadio.Enabled = True
            My.Forms.SettingsCaptions.CaptionText.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacySaveButton.Enabled = True
            My.Forms.PrivacyDirectCommands.PrivacySendCommandButton.Enabled = True
            My.Forms.PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = True
            My.Forms.PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyInvertedIRRadioButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyInvertedRadioButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyCantedRadioButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyUprightRadioButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyMasksOnButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacySetMaskTypeButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyHideMaskStyleButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacySetCrossHairButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyMasksOffButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyShowMaskStyleButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyMaskWholeButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyClearPixelButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyClearWholeButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacySetPixelButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyCrosshairOnButton.Enabled = True
            My.Forms.SettingsPrivacy.PrivacyCrosshairOffButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyVerticalBendLessButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyVerticalBendMoreButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyPanSpeedFasterButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyPanSpeedSlowerButton.Enabled = True
            My.Forms.Privacy3Calibration.PrivacyLoadFactoryDefaultsButton.Enabled = True
            My.Forms.Privacy4Calibration.Privacy4CalibrationButton.Enabled = False
            My.Forms.SettingsPrivacy.Privacy4EraseAllMasksButton.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4ExtendedCommandButton.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4ExtendedCommandByte1Text.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4ExtendedCommandByte2Text.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4ExtendedCommandByte3Text.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4ExtendedCommandByte4Text.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4GeneralCommandButton.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4GeneralCommandByte1Text.Enabled = False
            My.Forms.PrivacyDirectCommands.Privacy4GeneralCommandByte2Text.Enabled = False
            My.Forms.SettingsPrivacy.Privacy4PanOffsetLeftLSBButton.Enabled = False
            My.Forms.SettingsPrivacy.Privacy4PanOffsetLeftMSBButton.Enabled = False
            My.Forms.SettingsPrivacy.Privacy4PanOffsetRightLSBButton.Enabled = False
            My.Forms.SettingsPrivacy.Privacy4PanOffsetRightMSBButton.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCalibrationButton.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCalibrationDownLargeButton.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCalibrationDownSmallButton.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCalibrationUpLargeButton.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCalibrationUpSmallButton.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCalibrationValueByte2Text.Enabled = False
            My.Forms.Privacy4Calibration.Privacy4ParameterCallibrationSettingCombo.Enabled = False
            My.Forms.SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False
            My.Forms.SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False
            My.Forms.SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False
            My.Forms.CommsTesting.CancelCommsTestButton.Enabled = True
            My.Forms.CommsTesting.CommsTestResults2Text.Enabled = True
            My.Forms.CommsTesting.DetectAllMicsButton.Enabled = True
            My.Forms.CommsTesting.CommsTestResultsText.Enabled = True
            My.Forms.CommsTesting.CommsTestButton.Enabled = True
            My.Forms.CommsTesting.AlarmCommsTestRadio.Enabled = True
            My.Forms.CommsTesting.CamCommsTestRadio.Enabled = True
            My.Forms.CommsTesting.MicCommsTestRadio.Enabled = True
            My.Forms.CommsTesting.CommsTestRepsText.Enabled = True
            My.Forms.DataMonitor.TimeStampCheck.Enabled = True
            My.Forms.DataMonitor.DisplayASCIICheck.Enabled = True
            My.Forms.DataMonitor.CommsTimeCheck.Enabled = True
            My.Forms.DataMonitor.ClearCommsButton.Enabled = True
            My.Forms.DataMonitor.SaveCommsButton.Enabled = True
            My.Forms.DataMonitor.LogCommsCheck.Enabled = True
            My.Forms.DataMonitor.LineBreakAfterCharacterText.Enabled = True
            My.Forms.DataMonitor.LineBreakBeforeCharacterText.Enabled = True
            My.Forms.DirectCommand.SendDirectCommandButton.Enabled = True
            My.Forms.DirectCommand.DirectCommandtext.Enabled = True
            My.Forms.TemperatureTimers.ClearStatsButton.Enabled = True
            ' Serial number and EEPROM copier controls are disabled for this driver.
            My.Forms.SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            My.Forms.SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            My.Forms.SettingsSerialNumber.SerialNoText.Enabled = False
            My.Forms.EEPROMCopier.UploadEEPROMButton.Enabled = False
            My.Forms.EEPROMCopier.DownloadEEPROMButton.Enabled = False
            My.Forms.TemperatureTimers.IRS.Enabled = True
            My.Forms.TemperatureTimers.IRM.Enabled = True
            My.Forms.TemperatureTimers.IRH.Enabled = True
            My.Forms.TemperatureTimers.IRD.Enabled = True
            My.Forms.TemperatureTimers.IRW.Enabled = True
            My.Forms.TemperatureTimers.WipingS.Enabled = True
            My.Forms.TemperatureTimers.StationaryS.Enabled = True
            My.Forms.TemperatureTimers.WipingM.Enabled = True
            My.Forms.TemperatureTimers.WipingH.Enabled = True
            My.Forms.TemperatureTimers.StationaryM.Enabled = True
            My.Forms.TemperatureTimers.StationaryH.Enabled = True
            My.Forms.TemperatureTimers.WipingD.Enabled = True
            My.Forms.TemperatureTimers.WipingW.Enabled = True
            My.Forms.TemperatureTimers.StationaryD.Enabled = True
            My.Forms.TemperatureTimers.StationaryW.Enabled = True
            My.Forms.TemperatureTimers.TiltingS.Enabled = True
            My.Forms.TemperatureTimers.PanningS.Enabled = True
            My.Forms.TemperatureTimers.TiltingM.Enabled = True
            My.Forms.TemperatureTimers.TiltingH.Enabled = True
            My.Forms.TemperatureTimers.PanningM.Enabled = True
            My.Forms.TemperatureTimers.PanningH.Enabled = True
            My.Forms.TemperatureTimers.TiltingD.Enabled = True
            My.Forms.TemperatureTimers.TiltingW.Enabled = True
            My.Forms.TemperatureTimers.PanningD.Enabled = True
            My.Forms.TemperatureTimers.PanningW.Enabled = True
            My.Forms.TemperatureTimers.OnTourS.Enabled = True
            My.Forms.TemperatureTimers.SinceBuiltS.Enabled = True
            My.Forms.TemperatureTimers.OnTourM.Enabled = True
            My.Forms.TemperatureTimers.OnTourH.Enabled = True
            My.Forms.TemperatureTimers.SinceBuiltM.Enabled = True
            My.Forms.TemperatureTimers.SinceBuiltH.Enabled = True
            My.Forms.TemperatureTimers.OnTourD.Enabled = True
            My.Forms.TemperatureTimers.OnTourW.Enabled = True
            My.Forms.TemperatureTimers.SinceBuiltD.Enabled = True
            My.Forms.TemperatureTimers.SinceBuiltW.Enabled = True
            My.Forms.TemperatureTimers.GetTimersButton.Enabled = True
            My.Forms.TemperatureTimers.MaxHumidityLabel.Enabled = True
            My.Forms.TemperatureTimers.MinHumidityLabel.Enabled = True
            My.Forms.TemperatureTimers.CurrentHumidityLabel.Enabled = True
            My.Forms.TemperatureTimers.MaxTempLabel.Enabled = True
            My.Forms.TemperatureTimers.MinTempLabel.Enabled = True
            My.Forms.TemperatureTimers.CurrentTempLabel.Enabled = True
            My.Forms.TemperatureTimers.GetTemperatureButton.Enabled = True
            My.Forms.ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = False
            My.Forms.ReMapPelcoAux.ReMapAuxSetButton.Enabled = False
            My.Forms.ReMapPelcoAux.ReMapAuxFunctionList.Enabled = False
            My.Forms.ReMapPelcoAux.ReMapAuxNumberList.Enabled = False
            My.Forms.BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
            My.Forms.BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
            My.Forms.BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
            My.Forms.BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
            My.Forms.BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
            My.Forms.BrushedMotorParams.BrushedParamsSetButton.Enabled = True
            My.Forms.BrushedMotorParams.BrushedParamsValueText.Enabled = True
            ' Thermal controls are all disabled for this driver.
            My.Forms.SettingsThermal.ThermalBrightnessButton.Enabled = False
            My.Forms.SettingsThermal.ThermalBrightnessText.Enabled = False
            My.Forms.SettingsThermal.ThermalContrastButton.Enabled = False
            My.Forms.SettingsThermal.ThermalContrastText.Enabled = False
            My.Forms.SettingsThermal.ThermalAGCLogarithmicRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalAGCLinearRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalAGCManualRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalAGCAutoBrightRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalAGCOnceBrightRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalAGCHistogramRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourIceFireRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourColour2Radio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourColour1Radio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourSepiaRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourIronBow2Radio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourIronBow1Radio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourGlowBowRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourRainbowRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourFusionRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourBlackHotRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalColourWhiteHotRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalCloseShutterRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalOpenShutterRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalGainModeHighRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalGainModeLowRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalGainModeAutoRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalImageFlipOffRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalImageFlipOnRadio.Enabled = False
            My.Forms.SettingsThermal.ThermalPerformManualFFCButton.Enabled = False
            My.Forms.SettingsSonySet.SonySetCommand1List.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue6Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue7Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue5Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue8Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue4Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue9Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue3Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue10Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue2Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption7List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption1List.Enabled = True
            My.Forms.SettingsSonySet.SonySetValue1Text.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption2List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption3List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand10List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption4List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand9List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption5List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand8List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption6List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand6List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption8List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand5List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption9List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand4List.Enabled = True
            My.Forms.SettingsSonySet.SonySetOption10List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand3List.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand2List.Enabled = True
            My.Forms.SettingsSonySet.ClearSonySetTableButton.Enabled = True
            My.Forms.SettingsSonySet.SonySetCommand7List.Enabled = True
            My.Forms.SettingsSonySet.SaveSonySetFileButton.Enabled = True
            My.Forms.SettingsSonySet.SonySetPresetNumberList.Enabled = True
            My.Forms.SettingsSonySet.LoadSonySetFileButton.Enabled = True
            My.Forms.SettingsSonySet.CallSonySetPresetButton.Enabled = True
            My.Forms.SettingsSonySet.SetSonySetToMicButton.Enabled = True
            My.Forms.SettingsSonySet.GetSonySetFromMicButton.Enabled = True
            My.Forms.Camset.EnableListChanges = True
        End Sub
        ''' <summary>
        ''' Asks for the unit's settings with "]" and mirrors them onto the settings forms. If the
        ''' reply body, from position 8 up to two characters before the end, is two characters or
        ''' fewer, the unit is treated as lacking the feature. Fields are hex at fixed positions:
        ''' flags at 8, 10 and 12, minimum shutter at 16, maximum gain at 18, relay options at 20,
        ''' lens recalibration at 22 and 24, and the home delay as four digits at 26.
        ''' </summary>
        Public Sub GetMicStatus() Implements Control.GetMicStatus
            Dim CurrentSetting As Byte
            Data = "]"
            Send(Data)
            If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                If Len(Mid(Response, 8, Len(Response) - 9)) > 2 Then
                    CurrentSetting = CByte(Val("&H" & Mid(Response, 8, 2)))
                    ' Auto iris and auto focus only check or uncheck their own radio; every other
                    ' flag checks one radio of an on/off pair.
                    If (CurrentSetting And GET_MIC_SETTINGS_AUTO_IRIS) <> 0 Then
                        My.Forms.AuxQuickStart.AutoIrisRadio.Checked = True
                    Else
                        My.Forms.AuxQuickStart.AutoIrisRadio.Checked = False
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_AUTO_FOCUS) <> 0 Then
                        My.Forms.AuxQuickStart.AutoFocusRadio.Checked = True
                    Else
                        My.Forms.AuxQuickStart.AutoFocusRadio.Checked = False
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_PTZ_SCALE) <> 0 Then
                        My.Forms.AuxQuickStart.PTZScaleCheck.Checked = True
                    Else
                        My.Forms.AuxQuickStart.PTZScaleCheck.Checked = False
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_PAN_REVERSE) <> 0 Then
                        My.Forms.SettingsControl.PanReverseOnRadio.Checked = True
                    Else
                        My.Forms.SettingsControl.PanReverseOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_TILT_REVERSE) <> 0 Then
                        My.Forms.SettingsControl.TiltReverseOnRadio.Checked = True
                    Else
                        My.Forms.SettingsControl.TiltReverseOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_IMAGE_FLIP) <> 0 Then
                        My.Forms.SettingsControl.ImageFlipOnRadio.Checked = True
                    Else
                        My.Forms.SettingsControl.ImageFlipOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_WASHWIPE) <> 0 Then
                        My.Forms.SettingsControl.WashwipeOnRadio.Checked = True
                    Else
                        My.Forms.SettingsControl.WashwipeOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_AUTO_ALARM) <> 0 Then
                        My.Forms.SettingsAlarm.AutoAlarmOnRadio.Checked = True
                    Else
                        My.Forms.SettingsAlarm.AutoAlarmOffRadio.Checked = True
                    End If
                    ' The second flag byte reuses the same bit values through the second group of
                    ' constants.
                    CurrentSetting = CByte(Val("&H" & Mid(Response, 10, 2)))
                    If (CurrentSetting And GET_MIC_SETTINGS_MULTI_ALARM) <> 0 Then
                        My.Forms.SettingsAlarm.MultiAlarmOnRadio.Checked = True
                    Else
                        My.Forms.SettingsAlarm.MultiAlarmOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_PHOTOCELL) <> 0 Then
                        My.Forms.SettingsIRLowlight.PhotocellIROnRadio.Checked = True
                    Else
                        My.Forms.SettingsIRLowlight.PhotocellIROffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_CAMERA_PWR_ON) <> 0 Then
                        My.Forms.SettingsCamera.CameraPowerOnRadio.Checked = True
                    Else
                        My.Forms.SettingsCamera.CameraPowerOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_DIGITAL_ZOOM) <> 0 Then
                        My.Forms.SettingsCamera.DigitalZoomOnRadio.Checked = True
                    Else
                        My.Forms.SettingsCamera.DigitalZoomOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_AUTOFLIP) <> 0 Then
                        My.Forms.SettingsControl.AutoFlipOnRadio.Checked = True
                    Else
                        My.Forms.SettingsControl.AutoFlipOffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_AUTO_IR) <> 0 Then
                        My.Forms.SettingsIRLowlight.AutoIROnRadio.Checked = True
                    Else
                        My.Forms.SettingsIRLowlight.AutoIROffRadio.Checked = True
                    End If
                    If (CurrentSetting And GET_MIC_SETTINGS_AUTO_LOWLIGHT) <> 0 Then
                        My.Forms.SettingsIRLowlight.AutoLowlightOnRadio.Checked = True
                    Else
                        My.Forms.SettingsIRLowlight.AutoLowlightOffRadio.Checked = True
                    End If
                    ' Auto home has three outcomes: off, or, when on, preset or tour chosen by bit
                    ' 0 of the byte at position 12.
                    If (CurrentSetting And GET_MIC_SETTINGS_AUTOHOME) <> 0 Then
                        If (((CLng(Val("&H" & Mid(Response, &HC, 2)))) And GET_MIC_SETTINGS_HOME_TO_PRESET)) <> 0 Then
                            My.Forms.SettingsControl.HomeToPresetRadio.Checked = True
                        Else
                            My.Forms.SettingsControl.HomeToTourRadio.Checked = True
                        End If
                    Else
                        My.Forms.SettingsControl.AutoHomeOffRadio.Checked = True
                    End If
                    ' The list index is the stored value minus 2, so 2 selects the first entry;
                    ' values 0 and 1 clear the box instead.
                    If Val("&H" & Mid(Response, &H10, 2)) >= 2 Then
                        My.Forms.SettingsIRLowlight.MinShutterList.SelectedIndex = CInt(Val("&H" & Mid(Response, &H10, 2)) - 2)
                    Else
                        My.Forms.SettingsIRLowlight.MinShutterList.Text = Nothing
                    End If
                    If Val("&H" & Mid(Response, &H12, 2)) >= 2 Then
                        My.Forms.SettingsIRLowlight.MaxGainList.SelectedIndex = CInt(Val("&H" & Mid(Response, &H12, 2)) - 2)
                    Else
                        My.Forms.SettingsIRLowlight.MaxGainList.Text = Nothing
                    End If
                    CurrentSetting = CByte(Val("&H" & Mid(Response, &H14, 2)))
                    ' Relay byte: bit 0 sets relay 1 normally open, bit 1 relay 2 normally open,
                    ' bit 2 relay 1 on alarms 1 to 4, bit 3 relay 2 on alarms 5 to 8. A clear bit
                    ' checks the opposite radio.
                    If (CurrentSetting And &H1) <> 0 Then
                        My.Forms.SettingsAlarm.Relay1NormOpenRadio.Checked = True
                    Else
                        My.Forms.SettingsAlarm.Relay1NormClosedRadio.Checked = True
                    End If
                    If (CurrentSetting And &H2) <> 0 Then
                        My.Forms.SettingsAlarm.Relay2NormOpenRadio.Checked = True
                    Else
                        My.Forms.SettingsAlarm.Relay2NormClosedRadio.Checked = True
                    End If
                    If (CurrentSetting And &H4) <> 0 Then
                        My.Forms.SettingsAlarm.Relay1Alarms1to4Radio.Checked = True
                    Else
                        My.Forms.SettingsAlarm.Relay1Alarms1to8Radio.Checked = True
                    End If
                    If (CurrentSetting And &H8) <> 0 Then
                        My.Forms.SettingsAlarm.Relay2Alarms5to8Radio.Checked = True
                    Else
                        My.Forms.SettingsAlarm.Relay2Alarms1to8Radio.Checked = True
                    End If
                    ' Re-arm starts at 1 and later tests override it: bit &H10 gives 5 and &H20
                    ' gives 10. With both bits set the result is 60, because that test runs last.
                    My.Forms.SettingsAlarm.ReArm1Radio.Checked = True
                    If (CurrentSetting And &H10) <> 0 Then
                        My.Forms.SettingsAlarm.ReArm5Radio.Checked = True
                    End If
                    If (CurrentSetting And &H20) <> 0 Then
                        My.Forms.SettingsAlarm.ReArm10Radio.Checked = True
                    End If
                    If (CurrentSetting And &H30) = &H30 Then
                        My.Forms.SettingsAlarm.ReArm60Radio.Checked = True
                    End If
                    My.Forms.SettingsCamera.LensRecalInactivityText.Text = CStr(Val("&H" & Mid(Response, &H16, 2)))
                    My.Forms.SettingsCamera.LensRecalPeriodText.Text = CStr(Val("&H" & Mid(Response, &H18, 2)))
                    ' The home delay is a four-digit count of seconds: "012C" = 300 shows 5
                    ' minutes and 0 seconds.
                    My.Forms.SettingsControl.HomeMinutesText.Text = Format(CLng(Val("&H" & Mid(Response, &H1A, 4))) \ 60)
                    My.Forms.SettingsControl.HomeSecondsText.Text = Format(Val("&H" & Mid(Response, &H1A, 4)) Mod 60)
                Else
                    MsgBox("This Mic does not support this feature", 0, "Info")
                    Exit Sub
                End If
            End If

        End Sub
        ''' <summary>
        ''' Auto home modes are the reserved numbers &amp;HCC to &amp;HCE, sent through LearnPreset.
        ''' </summary>
        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
            LearnPreset(AUTOHOME_PRESET1_PRESET)
        End Sub
        Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
            LearnPreset(AUTOHOME_SEQUENCE_PRESET)
        End Sub
        Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
            'not sure if it can do this!
        End Sub
        Public Sub AutoHomeOff() Implements Control.AutoHomeOff

            LearnPreset(AUTOHOME_OFF_PRESET)

        End Sub
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
        End Sub
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
        End Sub
        ''' <summary>
        ''' Sends "C", the preset and command numbers as hex, the caller's CommandData unchanged and
        ''' a closing "FF", then waits without checking the reply.
        ''' </summary>
        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
            Data = "C"
            Data = Data & Utils.CharToHex(PresetNumber)
            Data = Data & Utils.CharToHex(CommandNumber)
            Data = Data & CommandData
            Data = Data & "FF"
            Send(Data)
            WaitForResponse(My.Forms.Camset.DefaultWait)
        End Sub
        ''' <summary>
        ''' Sends "E" with the preset and command numbers and returns the reply from position 8 up
        ''' to, but not including, its last two characters, one of which is the checksum. A
        ''' 20-character reply gives positions 8 to 18. Without a reply the function returns
        ''' Nothing.
        ''' </summary>
        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            ReadSonySetCommand = Nothing
            Data = "E"
            Data = Data & Utils.CharToHex(PresetNumber)
            Data = Data & Utils.CharToHex(CommandNumber)
            Send(Data)
            If WaitForResponse(My.Forms.Camset.DefaultWait) Then
                ReadSonySetCommand = Mid(Response, 8, Len(Response) - 9)
            End If
        End Function
        ''' <summary>
        ''' Maps set number n to preset 80 + n - 1 and recalls it through GotoPreset: set 1 is
        ''' preset 80 and set 10 is preset 89.
        ''' </summary>
        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
            GotoPreset(80 + PresetNumber - 1)
        End Sub
        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff
            'Mirilio Mic 400
        End Sub
        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter
            'Mirilio Mic 400
        End Sub
        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
            'Mirilio Mic 400
        End Sub
        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
            'Mirilio Mic 400
        End Sub
        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
            'Mirilio Mic 400
        End Sub
        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
            'Mirilio Mic 400
        End Sub
        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
            Return (Nothing)
        End Function
        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
            'Mirilio MiC 400
            Return (Nothing)
        End Function
        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
            'Mirilio MiC 400
        End Sub
        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand
            'Mirilio MiC 400
        End Sub
        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand
            'Mirilio MIC 400
        End Sub
        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks
            'Mirilio Mic 400
        End Sub
        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub
        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub
        ''' <summary>
        ''' Each orientation sends two privacy commands: &amp;H50 with one code, then &amp;H08 with
        ''' a second code. CByte(Val("&amp;H50")) is 80. The canted and inverted IR methods send the
        ''' same pair.
        ''' </summary>
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            'Mirilio MIC 400
            PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H01")))
            PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H07")))
        End Sub
        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            'Mirilio MIC 400
            PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H03")))
            PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H07")))
        End Sub
        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            'Mirilio MIC 400
            PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H02")))
            PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H06")))
        End Sub
        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            'Mirilio MIC 400
            PrivacyCommand(CByte(Val("&H50")), CByte(Val("&H03")))
            PrivacyCommand(CByte(Val("&H08")), CByte(Val("&H07")))
        End Sub
        Public Sub EFlipOn() Implements Control.EFlipOn
            'Mirilio MIC 400
        End Sub
        Public Sub EFlipOff() Implements Control.EFlipOff
            'Mirilio MIC 400
        End Sub
        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand
            'Mirilio MIC 400
        End Sub
        ''' <summary>
        ''' Sends ":" with the parameter number and value as hex bytes, without waiting for a reply.
        ''' </summary>
        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
            'Mirilio MIC 400
            Data = ":" & Utils.CharToHex(MotorParameter) & Utils.CharToHex(Value)
            Send(Data)
        End Sub
        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
            'Mirilio MiC 400
        End Sub


    End Class

End Module
