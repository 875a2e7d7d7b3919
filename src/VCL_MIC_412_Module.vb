' Drives a pan-tilt-zoom unit over a serial link. Each command method builds a short body in the
' shared Data field and passes it to Send, which puts one address byte from Camset.CurrentAddress
' in front and hands the frame to Communications.Transmit. Many settings have no command letter of
' their own: they are a learn-preset frame carrying a reserved number from the constant table.
' Incoming bytes reach ReceiveData one at a time, which sorts them into reply frames or boot text
' lines and collects them in the shared Response field. Query methods send a request, call
' WaitForResponse until enough bytes have arrived or a time limit passes, and then read fixed byte
' positions out of Response.
Option Strict Off
Option Explicit On
Module VCL_MIC_412_Module
''' <summary>
''' Implements the Control interface for this unit. Methods do not pass state to one another through
''' parameters; PotTest, the query methods and ReceiveData cooperate through the Response,
''' MessageType and PreviousByte fields below.
''' </summary>
Public Class VCL_MIC_412
    Implements Control

    ''' <summary>
    ''' Shared by every command method, so a method must finish building Data before it calls Send.
    ''' SendDirectCommand can leave it partly built when it rejects its input.
    ''' </summary>
    Dim Data As String

    ''' <summary>
    ''' Returned by MaxPreset as the highest user preset number. ProgramPresetTour has a parameter
    ''' with the same name, which hides this constant inside that method.
    ''' </summary>
    Const MaxPresetNo As Integer = 63
    Dim HexSpeed As String
    Dim FocusFarBit, ZoomOn, ZoomOutBit, TiltOn, TiltDown, PanOn, PanRight, CloseIris, StopIris, FocusOn As Boolean
    ''' <summary>
    ''' Receive buffer shared by three kinds of code. ReceiveData appends to it, WaitForResponse
    ''' clears it and waits for it to fill, and the parsers in PotTest, GetTempHumidity and
    ''' GetTimers read fixed 1-based positions from it. ChangeAddress declares a local with the same
    ''' name that hides it.
    ''' </summary>
    Dim Response As String
    ''' <summary>
    ''' PreviousByte holds the last byte ReceiveData handled without leaving early; a line feed
    ''' there followed by a carriage return starts a boot line. MessageType holds one of the three
    ''' MessageType constants below and is the receiver's whole state.
    ''' </summary>
    Dim PreviousByte, MessageType As Byte
    ''' <summary>
    ''' ReceiveCount is set to 0 or 2 when a frame starts and rises by one for each byte received in
    ''' boot state.
    ''' </summary>
    Dim ReceiveCount, ResponseLength As Integer
    Dim ResponseSaved As Boolean
    Dim PotTestControl As Integer
    Dim CommsDirection As Byte
    Dim StartCommsSelection As Integer
    Dim TestCancelled As Boolean
    Dim XPos As Integer

    ''' <summary>
    ''' Receiver states. Nothing waits for a frame to start. Reply adds every byte to Response until
    ''' WaitForResponse or SetupForm resets the state. Boot collects printable text until a line
    ''' feed.
    ''' </summary>
    Const MessageTypeNothing As Integer = 0
    Const MessageTypeBoot As Integer = 1
    Const MessageTypeReply As Integer = 2

    ''' <summary>
    ''' Upper limit for the speed byte sent by Up, Down, Left and Right; ScaleSpeed maps 100 percent
    ''' onto it.
    ''' </summary>
    Const MaxSpeed As Integer = 127

    ''' <summary>
    ''' Reserved preset numbers used by the setting methods below. Most go out through LearnPreset,
    ''' so each on or off switch becomes a single learn frame carrying that number. The numbers are
    ''' sent exactly as listed.
    ''' </summary>
    Const HOME_POSITION As Integer = 1
    Const MULTI_ALARM_PRESET As Integer = 50
    Const WASHWIPE_PRESET As Integer = 62
    Const AUTO_ALARM_GOTO_PRESET As Integer = 63
    Const FIND_END_STOPS As Integer = 66
    Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 69
    Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 70
    Const TILT_REVERSE_ON_PRESET As Integer = 71
    Const TILT_REVERSE_OFF_PRESET As Integer = 72
    Const PAN_REVERSE_ON_PRESET As Integer = 117
    Const AUTO_IR_ON_PRESET As Integer = 107
    Const AUTO_IR_OFF_PRESET As Integer = 108
    Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 120
    Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 121
    Const NONDWELL_TOP_LEFT_PRESET As Integer = 122
    Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 123
    Const MULTI_ALARM_ON_PRESET As Integer = 109
    Const MULTI_ALARM_OFF_PRESET As Integer = 110
    Const DIGITAL_ZOOM_DISABLE As Integer = 104
    Const DIGITAL_ZOOM_ENABLE As Integer = 103
    Const WASHWIPE_ON_PRESET As Integer = 101
    Const WASHWIPE_OFF_PRESET As Integer = 102
    ''' <summary>
    ''' START and END bound the range 81 to 95, and every privacy constant that follows falls inside
    ''' it.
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
    Const AUTO_ALARM_ON_PRESET As Integer = 115
    Const AUTO_ALARM_OFF_PRESET As Integer = 116
    Const AUTO_LOWLIGHT_ON_PRESET As Integer = 124
    Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 125
    Const IR_ILLUMINATION_ON_PRESET As Integer = 53
    Const IR_ILLUMINATION_OFF_PRESET As Integer = 54
    Const SET_9600_BAUD_PRESET As Integer = 105
    Const SET_1200_BAUD_PRESET As Integer = 106
    Const PTZ_SCALE_ON As Integer = 111
    Const PTZ_SCALE_OFF As Integer = 112

    ''' <summary>
    ''' Each value is a single bit. The run restarts at 1 after &amp;H80 and again after the second
    ''' &amp;H80, so the masks form separate groups of at most eight bits.
    ''' </summary>
    Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1
    Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2
    Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4
    Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8
    Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = &H10
    Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = &H20
    Const GET_MIC_SETTINGS_WASHWIPE As Integer = &H40
    Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = &H80
    Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1
    Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2
    Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4
    Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8
    Const GET_MIC_SETTINGS_AUTOFLIP As Integer = &H10
    Const GET_MIC_SETTINGS_AUTO_IR As Integer = &H20
    Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = &H40
    Const GET_MIC_SETTINGS_AUTOHOME As Integer = &H80
    Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1

    ''' <summary>
    ''' Class-level speeds. PotTest declares locals with the same names, so the readings it parses
    ''' never reach these fields.
    ''' </summary>
    Dim PanSpeed, TiltSpeed As Integer
    ''' <summary>
    ''' Sets CommsDirection to 2. The receiver needs no start-up work, because MessageTypeNothing is
    ''' 0, the default value of MessageType.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        CommsDirection = 2
    End Sub

    ''' <summary>
    ''' Home is learned as preset 1, the value of HOME_POSITION. Learning user preset 1, as PotTest
    ''' state 6 does, sends the identical frame.
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition

        LearnPreset(HOME_POSITION)

    End Sub

    Public Function GetPosition() As MICPosition Implements Control.GetPosition

    End Function

    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

    End Sub
    ''' <summary>
    ''' Called over and over during the motor test; PotTestControl, set through SetPotTestControl,
    ''' chooses what a single call does. State 0 polls the position and updates the running
    ''' statistics. States 1 to 9 each perform one movement or preset action and drop back to 0, so
    ''' the next call resumes polling.
    ''' </summary>
    Public Sub PotTest() Implements Control.PotTest

        Select Case PotTestControl
            Case 0
                ' Sends the position query "z" and accepts the reply once at least 20 bytes have
                ' arrived within 500 ms.
                Data = "z"
                Call Send(Data)
                'Send the GET POSITION command to the MIC

                If WaitForResponse(500, 20) = True Then
                    ' Each reading is a big-endian 16-bit pair at a fixed 1-based position in
                    ' Response. Pan uses 5-6 for speed, 7-8 for PWM and 9-10 for angle; tilt uses
                    ' 13-14, 15-16 and 17-18 for the same three; the supply level is 19-20. Bytes
                    ' 1 and 44 at positions 9 and 10 give a pan angle of 1*256+44 = 300.
                    Dim PanAngle As Integer = Asc(Mid(Response, 9, 1)) * 256 + Asc(Mid(Response, 10, 1))
                    Dim TiltAngle As Integer = Asc(Mid(Response, 17, 1)) * 256 + Asc(Mid(Response, 18, 1))
                    Dim PanPWM As Integer = Asc(Mid(Response, 7, 1)) * 256 + Asc(Mid(Response, 8, 1))
                    Dim TiltPWM As Integer = Asc(Mid(Response, 15, 1)) * 256 + Asc(Mid(Response, 16, 1))
                    ' These locals hide the class fields PanSpeed and TiltSpeed for the rest of
                    ' the block.
                    Dim PanSpeed As Integer = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    Dim TiltSpeed As Integer = Asc(Mid(Response, 13, 1)) * 256 + Asc(Mid(Response, 14, 1))
                    Dim PSULevel As Integer = Asc(Mid(Response, 19, 1)) * 256 + Asc(Mid(Response, 20, 1))
                    Dim PSULevelVolts As Single
                    ' The supply scale depends on the control card selected on the settings form.
                    ' With the 6E card a raw 600 gives 600*2/100 = 12.00 V; otherwise 600*0.04981
                    ' = 29.886, shown as 29.89 V.
                    If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
                        PSULevelVolts = PSULevel * 2 / 100
                    Else
                        PSULevelVolts = PSULevel * 0.04981
                    End If

                    ' Running minimum and maximum are kept on Camset so they survive between
                    ' calls. This code only widens them; nothing in this class narrows them again.
                    If PanPWM < Camset.MinPanPWM Then
                        Camset.MinPanPWM = PanPWM
                    End If
                    If PanPWM > Camset.MaxPanPWM Then
                        Camset.MaxPanPWM = PanPWM
                    End If

                    If TiltPWM < Camset.MinTiltPWM Then
                        Camset.MinTiltPWM = TiltPWM
                    End If
                    If TiltPWM > Camset.MaxTiltPWM Then
                        Camset.MaxTiltPWM = TiltPWM
                    End If

                    ' PotTestReading and PWMCount each advance by one per good reading. The
                    ' averages divide the running totals by PWMCount and round with CInt, which
                    ' sends halves to the even neighbour: a total of 301 over 2 readings gives
                    ' 150.5, stored as 150.
                    Camset.PotTestReading += 1
                    Camset.PWMCount += 1
                    Camset.PanPWMTotal += PanPWM
                    Camset.TiltPWMTotal += TiltPWM
                    Camset.AveragePanPWM = CInt(Camset.PanPWMTotal / Camset.PWMCount)
                    Camset.AverageTiltPWM = CInt(Camset.TiltPWMTotal / Camset.PWMCount)

                    Camset.MotorTestMain.PanPosLabel.Text = Format(PanAngle, "")
                    Camset.MotorTestMain.PanPWMLabel.Text = Format(PanPWM, "")
                    Camset.MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed, "")
                    Camset.MotorTestMain.TiltPosLabel.Text = Format(TiltAngle, "")
                    Camset.MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM, "")
                    Camset.MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed, "")
                    Camset.MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                    Camset.MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                    Camset.MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")
                    Camset.MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                    Camset.MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                    Camset.MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")
                    ' The supply voltage is the only value shown with two fixed decimals and a
                    ' unit; the others use an empty format pattern.
                    Camset.MotorTestMain.PSULevelLabel.Text = Format(PSULevelVolts, "0.00") & " V"

                    ''''Write data to xml file
                    Camset.MotorTestMain.WritePotTestToXML(CInt(Camset.PWMCount), PanAngle, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltAngle, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevelVolts)

                    ''''plots data onto motortest form graphic
                    Camset.MotorTestMain.PlotGraph(Camset.PotTestReading, PanAngle, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltAngle, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevelVolts)
                Else
                    ' On a timeout nothing is recorded and the count and averages stay as they
                    ' were. The pause spaces out the next poll, and clearing Response drops any
                    ' partial reply.
                    Camset.Delay(500)
                    Response = ""
                End If

            Case 1
                ' Jogs at the speed on the motor test track bar; Up treats that value as a
                ' percentage and passes it through ScaleSpeed.
                Call Up(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                PotTestControl = 0
            Case 2
                Call Down(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                PotTestControl = 0
            Case 3
                Call Left(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                PotTestControl = 0
            Case 4
                Call Right(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                PotTestControl = 0
            Case 5
                Call StopMic()
                PotTestControl = 0
            Case 6
                ' Cases 6 to 9 use presets 1 and 2 as the two test end points.
                Call LearnPreset(1)
                PotTestControl = 0
            Case 7
                Call LearnPreset(2)
                PotTestControl = 0
            Case 8
                Call GotoPreset(1)
                PotTestControl = 0
            Case 9
                Call GotoPreset(2)
                PotTestControl = 0
        End Select

    End Sub


    ''' <summary>
    ''' Called once for each received byte; every byte is first echoed to Communications.Receive as
    ''' hex, then sorted by MessageType. When idle, a byte of 128 or more opens a reply, and a line
    ''' feed then carriage return opens a boot line. A line feed followed by anything else opens a
    ''' reply that keeps the line feed as its first character, and other idle bytes are dropped. The
    ''' Reply state ends only when WaitForResponse or SetupForm resets MessageType.
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

        Dim NewAddress As String
        Dim AddressStartPos As Integer = 0

        NewAddress = ""
        Communications.Receive(CharToHex(Receive))

        ' A reply is recognised by a first byte with the top bit set. After that, every byte, line
        ' feeds included, goes into Response, and this method applies no end test.
        If (MessageType = MessageTypeNothing) And (Receive >= 128) Then
            'Start of a message
            MessageType = MessageTypeReply
            Response = Chr(Receive)
            ' Returning here skips the PreviousByte update at the end, so PreviousByte keeps the
            ' value it held before this frame.
            Exit Sub
        Else
            If MessageType = MessageTypeReply Then
                'Already receiving a message
                Response = Response & Chr(Receive)
                Exit Sub
            Else
                ' A line feed ends a boot line; while idle it only resets the buffers and is
                ' remembered in PreviousByte.
                If Receive = 10 Then
                    If MessageType = MessageTypeBoot Then
                        'Receiving boot message
                        AddressStartPos = InStr(Response, "ID is:")
                        If AddressStartPos > 0 Then
                            For Index As Integer = 1 To 3 'An address may be three digits in length
                                If Mid(Response, AddressStartPos + 5 + Index, 1) Like "[0-9]" Then
                                    NewAddress = NewAddress & Mid(Response, AddressStartPos + 5 + Index, 1)
                                End If
                            Next
                            ' The boot box is cleared only when a line with an address arrives, so
                            ' that line begins a fresh transcript and later lines are added after
                            ' it.
                            Camset.BootMessage.Text = ""
                            Camset.CurrentAddress.Text = NewAddress
                        End If
                        ' Every boot line, with or without an address, is added with CR LF after
                        ' it.
                        Camset.BootMessage.Text = Camset.BootMessage.Text + Response + Chr(13) + Chr(10)
                    End If

                    ' Runs on every line feed received outside a reply, so the text of one boot
                    ' line never carries into the next.
                    Response = ""
                    ResponseSaved = False
                    MessageType = MessageTypeNothing
                End If
            End If
        End If

        ' Reached by idle and boot bytes. The idle test depends on PreviousByte still holding the
        ' line feed from the previous call.
        If (MessageType = MessageTypeNothing) And (PreviousByte = 10) Then

            'A whole line of text has been received
            If Receive = 13 Then
                ' A carriage return after a line feed starts a boot line. The CR itself is not
                ' stored; the text that follows is gathered below until the next line feed closes
                ' the line.
                MessageType = MessageTypeBoot
                ReceiveCount = 0
                Exit Sub
            Else
                'Not part of a boot message, pass to mic driver
                MessageType = MessageTypeReply
                ' The line feed is put back in front because it was taken while idle; ReceiveCount
                ' counts both bytes.
                Response = Chr(PreviousByte) & Chr(Receive)
                ReceiveCount = 2
                Exit Sub
            End If
        Else
            If MessageType = MessageTypeBoot Then
                'Collect all characters
                If (Receive >= 32) And (Receive <= 127) Then
                    Response = Response & Chr(Receive)
                End If
                ReceiveCount = ReceiveCount + 1
            End If
        End If

        ' Reached only by bytes that did not leave early: idle bytes, boot bytes and the line feed
        ' that closes a line.
        PreviousByte = Receive

    End Sub

    ''' <summary>
    ''' XORs every character except the last, adds 128 and compares the result with the last
    ''' character. For the body "AB", 65 Xor 66 is 3, so the message passes when its last character
    ''' has code 131.
    ''' </summary>
    Public Function CheckCS(ByVal Command As String) As Boolean

        Dim Index As Byte, CheckSum As Byte

        'Calculate check-sum on message
        For Index = 1 To Len(Command) - 1

            CheckSum = CheckSum Xor Asc(Mid(Command, Index, 1))

        Next
        'Make it an extended ASCII character
        CheckSum = CheckSum + 128

        If CheckSum = Asc(Mid(Command, Len(Command), 1)) Then
            CheckCS = True
        Else
            CheckCS = False
        End If

    End Function

    ''' <summary>
    ''' Waits for a reply of at least NumberOfBytes characters, spinning on DoEvents until Response
    ''' is long enough or WaitmS has passed. On success, the whole buffer is written to the status
    ''' label as hex. Either way MessageType goes back to Nothing, which ends the reply state so the
    ''' next byte of 128 or more starts a new frame. Response is left as received for the caller to
    ''' parse.
    ''' </summary>
    Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean

        'Use global 'Response' variable
        Dim StartTime As Double, Index As Integer
        ' Bytes collected before the call are discarded. MessageType is not reset here, so a frame
        ' already in progress goes on adding to the now empty buffer.
        Response = ""
        StartTime = DateAndTime.Timer
        ' DateAndTime.Timer counts seconds, so WaitmS is divided by 1000. Example: 500 gives a
        ' limit of 0.5 seconds elapsed, measured across midnight.
        Do While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - StartTime + 86400) Mod 86400) < WaitmS / 1000
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' A reply longer than requested still counts as success; callers read only the positions
        ' they need.
        If Len(Response) >= NumberOfBytes Then
            Camset.ReceiveStatusLabel.Text = "Receive :: "
            ' Each byte is written through CharToHex followed by a comma, so the label ends with a
            ' trailing comma.
            For Index = 1 To Len(Response)
                Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, Index, 1))) & ","
            Next
            WaitForResponse = True
        Else
            WaitForResponse = False
        End If

        MessageType = MessageTypeNothing

    End Function


    ''' <summary>
    ''' Sets the PotTest state. A value from 1 to 9 is used up by the next PotTest call, which
    ''' resets it to 0; any value outside 0 to 9 matches no case, so PotTest does nothing until the
    ''' value changes.
    ''' </summary>
    Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

        PotTestControl = Control

    End Sub

    Public Function MaxPreset() As Integer Implements Control.MaxPreset

        MaxPreset = MaxPresetNo

    End Function

    ''' <summary>
    ''' The frame is "B" plus the preset number as one raw character, so preset 5 becomes "B" &amp;
    ''' Chr(5). SetSectorInformation starts with the same letter but follows it with hex text.
    ''' </summary>
    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

        Data = "B" & Chr(Preset)
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Waits through Camset.Delay, passing 50, before building the frame. Every setting switch,
    ''' home learn and address change comes through here, so this pause comes before each of them.
    ''' The frame is "G" plus the raw preset number.
    ''' </summary>
    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

        Camset.Delay(MULTI_ALARM_PRESET)
        Data = "G" & Chr(Preset)
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Maps a percentage onto 1 to MaxSpeed. CInt sends halves to the even neighbour: 50 gives
    ''' 63.5, rounded to 64; 100 gives 127; 0 or anything negative is raised to 1; 101 gives 128,
    ''' cut back to 127.
    ''' </summary>
    Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

        Dim NewSpeed As Integer

        NewSpeed = CInt(1.27 * SpeedPercent)

        If NewSpeed < 1 Then NewSpeed = 1
        If NewSpeed > MaxSpeed Then NewSpeed = MaxSpeed

        ScaleSpeed = NewSpeed

    End Function

    Public Sub Send(ByVal Data As String)

        ' Every frame starts with one address byte, address - 1 + 128. Address 1 gives 128 and
        ' address 5 gives 132. An empty or non-numeric address box gives Val 0 and so byte 127.
        ' Address 128 gives 255, the highest a byte holds, so an address above 128 sends nothing.
        ' Data here is a ByVal copy, so the class field Data keeps the command without the
        ' address.
        If Val(Camset.CurrentAddress.Text) > 128 Then Exit Sub
        Data = Chr(Val(Camset.CurrentAddress.Text) - 1 + 128) & Data
        Call Communications.Transmit(Data)

    End Sub

    ''' <summary>
    ''' The direction letters U, N, L and R each take one raw speed byte from ScaleSpeed, so each of
    ''' these frames is two characters after the address byte.
    ''' </summary>
    Public Sub Up(ByVal Speed As Integer) Implements Control.Up

        Data = "U" & Chr(ScaleSpeed(Speed))
        Call Send(Data)

    End Sub

    Public Sub Down(ByVal Speed As Integer) Implements Control.Down

        Data = "N" & Chr(ScaleSpeed(Speed))
        Call Send(Data)

    End Sub

    Public Sub Left(ByVal Speed As Integer) Implements Control.Left

        Data = "L" & Chr(ScaleSpeed(Speed))
        Call Send(Data)

    End Sub

    Public Sub Right(ByVal Speed As Integer) Implements Control.Right

        Data = "R" & Chr(ScaleSpeed(Speed))
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Sends six separate frames, each with its own address byte: lowercase u, n, r and l for the
    ''' two tilt and two pan directions, then "+" and "*" for zoom.
    ''' </summary>
    Public Sub StopMic() Implements Control.StopMic

        Data = "u" 'Stop Up/Down motor
        Call Send(Data)
        Data = "n"
        Call Send(Data)
        Data = "r" 'Stop Left/Right motor
        Call Send(Data)
        Data = "l"
        Call Send(Data)
        Data = "+" 'Stop Zoom In/Out motor
        Call Send(Data)
        Data = "*"
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Zoom, focus and iris movements are each a single punctuation character, ":" through "?",
    ''' with no speed argument.
    ''' </summary>
    Public Sub ZoomIn() Implements Control.ZoomIn

        Data = ":"
        Call Send(Data)

    End Sub

    Public Sub ZoomOut() Implements Control.ZoomOut

        Data = ";"
        Call Send(Data)

    End Sub

    Public Sub FocusNear() Implements Control.FocusNear

        Data = "<"
        Call Send(Data)

    End Sub

    Public Sub FocusFar() Implements Control.FocusFar

        Data = "="
        Call Send(Data)


    End Sub

    Public Sub IrisOpen() Implements Control.IrisOpen

        Data = ">"
        Call Send(Data)

    End Sub

    Public Sub IrisClose() Implements Control.IrisClose

        Data = "?"
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Auto and manual modes use one letter in two cases: M and m for iris, A and a for focus.
    ''' </summary>
    Public Sub AutoIris() Implements Control.AutoIris

        Data = "M"
        Call Send(Data)

    End Sub

    Public Sub ManualIris() Implements Control.ManualIris

        Data = "m"
        Call Send(Data)

    End Sub

    Public Sub AutoFocus() Implements Control.AutoFocus

        Data = "A"
        Call Send(Data)

    End Sub

    Public Sub ManualFocus() Implements Control.ManualFocus

        Data = "a"
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Reads the checkbox at the time of the call instead of taking a parameter, so WiperCheck must
    ''' already show the wanted state. Checked sends "\", unchecked sends "|".
    ''' </summary>
    Public Sub Wiper() Implements Control.Wiper

        If AuxQuickStart.WiperCheck.Checked = True Then
            Data = "\"
        Else
            Data = "|"
        End If
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Maps the checkbox onto learn frames 111 and 112 instead of a command letter.
    ''' </summary>
    Public Sub PTZScale() Implements Control.PTZScale

        If AuxQuickStart.PTZScaleCheck.Checked = True Then
            Call LearnPreset(PTZ_SCALE_ON)
        Else
            Call LearnPreset(PTZ_SCALE_OFF)
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as Wiper, with "[" when checked and "{" when not.
    ''' </summary>
    Public Sub Washer() Implements Control.Washer

        If AuxQuickStart.WasherCheck.Checked = True Then
            Data = "["
        Else
            Data = "{"
        End If
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Same pattern as Wiper, with "]" when checked and "}" when not.
    ''' </summary>
    Public Sub IR() Implements Control.IR

        If AuxQuickStart.IRCheck.Checked = True Then
            Data = "]"
        Else
            Data = "}"
        End If
        Call Send(Data)

    End Sub

    Public Sub DigitalZoom() Implements Control.DigitalZoom

    End Sub

    Public Sub AutoPan() Implements Control.AutoPan

    End Sub

    ''' <summary>
    ''' Pan reverse has a single learn number. SetupForm relabels the On radio as "Toggle" and hides
    ''' the Off radio to match.
    ''' </summary>
    Public Sub PanReverseOn() Implements Control.PanReverseOn

        Call LearnPreset(PAN_REVERSE_ON_PRESET)

    End Sub

    Public Sub PanReverseOff() Implements Control.PanReverseOff

    End Sub

    ''' <summary>
    ''' Tilt reverse, image flip, wash-wipe, the alarms, digital zoom, low light and auto IR below
    ''' each have separate on and off numbers, and each call sends one learn frame.
    ''' </summary>
    Public Sub TiltReverseOn() Implements Control.TiltReverseOn

        Call LearnPreset(TILT_REVERSE_ON_PRESET)

    End Sub

    Public Sub TiltReverseOff() Implements Control.TiltReverseOff

        Call LearnPreset(TILT_REVERSE_OFF_PRESET)

    End Sub

    Public Sub ImageFlipOn() Implements Control.ImageFlipOn

        Call LearnPreset(PICTURE_FLIP_MIRROR_ON_PRESET)

    End Sub

    Public Sub ImageFlipOff() Implements Control.ImageFlipOff

        Call LearnPreset(PICTURE_FLIP_MIRROR_OFF_PRESET)

    End Sub

    Public Sub WashWipeOn() Implements Control.WashWipeOn

        Call LearnPreset(WASHWIPE_ON_PRESET)

    End Sub

    Public Sub WashWipeOff() Implements Control.WashWipeOff

        Call LearnPreset(WASHWIPE_OFF_PRESET)

    End Sub

    Public Sub AutoAlarmOn() Implements Control.AutoAlarmOn

        Call LearnPreset(AUTO_ALARM_ON_PRESET)

    End Sub

    Public Sub AutoAlarmOff() Implements Control.AutoAlarmOff

        Call LearnPreset(AUTO_ALARM_OFF_PRESET)

    End Sub

    Public Sub MultiAlarmOn() Implements Control.MultiAlarmOn

        Call LearnPreset(MULTI_ALARM_ON_PRESET)

    End Sub

    Public Sub MultiAlarmOff() Implements Control.MultiAlarmOff

        Call LearnPreset(MULTI_ALARM_OFF_PRESET)

    End Sub

    Public Sub DigitalZoomOn() Implements Control.DigitalZoomOn

        Call LearnPreset(DIGITAL_ZOOM_ENABLE)

    End Sub

    Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff

        Call LearnPreset(DIGITAL_ZOOM_DISABLE)

    End Sub

    Public Sub AutoLowlightOn() Implements Control.AutoLowlightOn

        Call LearnPreset(AUTO_LOWLIGHT_ON_PRESET)

    End Sub

    Public Sub AutoLowlightOff() Implements Control.AutoLowlightOff

        Call LearnPreset(AUTO_LOWLIGHT_OFF_PRESET)

    End Sub

    Public Sub AutoFlipOn() Implements Control.AutoFlipOn

    End Sub

    Public Sub AutoFlipOff() Implements Control.AutoFlipOff

    End Sub

    Public Sub PhotocellIROn() Implements Control.PhotocellIROn

    End Sub

    Public Sub PhotocellIROff() Implements Control.PhotocellIROff

    End Sub

    ''' <summary>
    ''' The body goes out as the literal text characters shown, not as the bytes the hex digits
    ''' would spell; only the address byte in front is raw.
    ''' </summary>
    Public Sub CameraPowerOn() Implements Control.CameraPowerOn
        Data = "r8101040002FF"
        Call Send(Data)
    End Sub

    Public Sub CameraPowerOff() Implements Control.CameraPowerOff
        Data = "r8101040003FF"
        Call Send(Data)
    End Sub

    Public Sub AutoIROn() Implements Control.AutoIROn

        Call LearnPreset(AUTO_IR_ON_PRESET)

    End Sub

    Public Sub AutoIROff() Implements Control.AutoIROff

        Call LearnPreset(AUTO_IR_OFF_PRESET)

    End Sub

    ''' <summary>
    ''' Asks for six readings in turn and fills the temperature and humidity labels from the
    ''' replies.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity
        Dim Count As Byte

        For Count = 0 To 5
            ' Each query is "Z" plus a raw index. Indexes 0 to 5 select the readings here, 6 is
            ' sent by ClearStatistics, and 7 to 13 are read by GetTimers.
            Data = "Z" & Chr(Count)
            Call Send(Data)
            ' A missed reply leaves that label unchanged and the loop moves on, so each timeout
            ' costs 500 ms but does not stop the remaining queries.
            If WaitForResponse(500, 7) = True Then
                ' The value is the big-endian pair at positions 3 and 4. Temperatures are in
                ' tenths with an offset of 40, so a raw 650 shows as 650/10-40 = 25.0. Humidity is
                ' in tenths only, so 455 shows as 45.5.
                Dim TempHum As Integer = Asc(Mid(Response, 3, 1)) * 256 + Asc(Mid(Response, 4, 1))
                Select Case Count
                    Case 0
                        TemperatureTimers.CurrentTempLabel.Text = Format(TempHum / 10 - 40, "0.0")
                    Case 1
                        TemperatureTimers.MaxTempLabel.Text = Format(TempHum / 10 - 40, "0.0")
                    Case 2
                        TemperatureTimers.MinTempLabel.Text = Format(TempHum / 10 - 40, "0.0")
                    Case 3
                        TemperatureTimers.CurrentHumidityLabel.Text = Format(TempHum / 10, "0.0")
                    Case 4
                        TemperatureTimers.MaxHumidityLabel.Text = Format(TempHum / 10, "0.0")
                    Case 5
                        TemperatureTimers.MinHumidityLabel.Text = Format(TempHum / 10, "0.0")
                End Select
            End If
        Next

    End Sub

    Public Sub GetTimers() Implements Control.GetTimers
        Dim Count As Byte
        Dim Days, Hours, Mins, Secs As Integer

        ' One query per usage counter, indexes 7 to 13, each filling one row of week, day, hour,
        ' minute and second labels.
        For Count = 7 To 13
            Data = "Z" & Chr(Count)
            Call Send(Data)
            If WaitForResponse(500, 7) = True Then
                ' Days is a big-endian pair at 3-4, followed by one byte each for hours, minutes
                ' and seconds at 5-7. Days is split into weeks and leftover days, so 17 days shows
                ' as "02" weeks and "03" days; the "0#" format pads to two digits.
                Days = Asc(Mid(Response, 3, 1)) * 256 + Asc(Mid(Response, 4, 1))
                Hours = Asc(Mid(Response, 5, 1))
                Mins = Asc(Mid(Response, 6, 1))
                Secs = Asc(Mid(Response, 7, 1))
                Select Case Count
                    Case 7
                        TemperatureTimers.SinceBuiltW.Text = Format(Days \ 7, "0#")
                        TemperatureTimers.SinceBuiltD.Text = Format(Days Mod 7, "0#")
                        TemperatureTimers.SinceBuiltH.Text = Format(Hours, "0#")
                        TemperatureTimers.SinceBuiltM.Text = Format(Mins, "0#")
                        TemperatureTimers.SinceBuiltS.Text = Format(Secs, "0#")
                    Case 8
                        TemperatureTimers.OnTourW.Text = Format(Days \ 7, "0#")
                        TemperatureTimers.OnTourD.Text = Format(Days Mod 7, "0#")
                        TemperatureTimers.OnTourH.Text = Format(Hours, "0#")
                        TemperatureTimers.OnTourM.Text = Format(Mins, "0#")
                        TemperatureTimers.OnTourS.Text = Format(Secs, "0#")
                    Case 9
                        TemperatureTimers.PanningW.Text = Format(Days \ 7, "0#")
                        TemperatureTimers.PanningD.Text = Format(Days Mod 7, "0#")
                        TemperatureTimers.PanningH.Text = Format(Hours, "0#")
                        TemperatureTimers.PanningM.Text = Format(Mins, "0#")
                        TemperatureTimers.PanningS.Text = Format(Secs, "0#")
                    Case 10
                        TemperatureTimers.TiltingW.Text = Format(Days \ 7, "0#")
                        TemperatureTimers.TiltingD.Text = Format(Days Mod 7, "0#")
                        TemperatureTimers.TiltingH.Text = Format(Hours, "0#")
                        TemperatureTimers.TiltingM.Text = Format(Mins, "0#")
                        TemperatureTimers.TiltingS.Text = Format(Secs, "0#")
                    Case 11
                        TemperatureTimers.StationaryW.Text = Format(Days \ 7, "0#")
                        TemperatureTimers.StationaryD.Text = Format(Days Mod 7, "0#")
                        TemperatureTimers.StationaryH.Text = Format(Hours, "0#")
                        TemperatureTimers.StationaryM.Text = Format(Mins, "0#")
                        TemperatureTimers.StationaryS.Text = Format(Secs, "0#")
                    Case 12
                        TemperatureTimers.WipingW.Text = Format(Days \ 7, "0#")
                        TemperatureTimers.WipingD.Text = Format(Days Mod 7, "0#")
                        TemperatureTimers.WipingH.Text = Format(Hours, "0#")
                        TemperatureTimers.WipingM.Text = Format(Mins, "0#")
                        TemperatureTimers.WipingS.Text = Format(Secs, "0#")
                    Case 13
                        TemperatureTimers.IRW.Text = Format(Days \ 7, "0#")
                        TemperatureTimers.IRD.Text = Format(Days Mod 7, "0#")
                        TemperatureTimers.IRH.Text = Format(Hours, "0#")
                        TemperatureTimers.IRM.Text = Format(Mins, "0#")
                        TemperatureTimers.IRS.Text = Format(Secs, "0#")
                End Select
            End If
        Next

    End Sub

    Public Sub ClearStatistics() Implements Control.ClearStatistics

        ' Index 6 of the "Z" family; it is sent without waiting for any reply.
        Data = "Z" + Chr(6)
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Accepts digits only and sends each as the two hex characters of its ASCII code after "[00",
    ''' so "123" goes out as "[00313233". Any other character shows an error and nothing is sent; an
    ''' empty serial sends just "[00".
    ''' </summary>
    Public Sub SetSerialNumber(ByVal [Serial] As String) Implements Control.SetSerialNumber
        Dim Index As Byte

        Data = "[00"
        For Index = 1 To Len([Serial])
            If Mid([Serial], Index, 1) Like "[0-9]" Then
                Data = Data + Hex(Asc(Mid([Serial], Index, 1)))
            Else
                MsgBox("Invalid Serial Number", MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If
        Next
        Call Send(Data)

    End Sub

    Public Sub GetSerialNumber() Implements Control.GetSerialNumber

    End Sub

    ''' <summary>
    ''' Alarm numbers map onto consecutive learn numbers from 50: alarm 1 is 50 and alarm 8 is 57.
    ''' SetupForm enables only position buttons 1 to 8.
    ''' </summary>
    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos


        Call LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)

    End Sub

    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

    End Sub

    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

    End Sub

    Public Sub LearnWashPos() Implements Control.LearnWashPos

        Call LearnPreset(WASHWIPE_PRESET)

    End Sub

    Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos

        Call LearnPreset(AUTO_ALARM_GOTO_PRESET)

    End Sub

    Public Sub FindEndStops() Implements Control.FindEndStops

        Call LearnPreset(FIND_END_STOPS)

    End Sub

    Public Sub ShowBootMessage() Implements Control.ShowBootMessage

    End Sub

    ''' <summary>
    ''' RelayData goes out as one raw byte after "v", with its bits exactly as the caller packed
    ''' them.
    ''' </summary>
    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

        Data = "v" & Chr(RelayData)
        Call Send(Data)

    End Sub

    Public Sub RecalibrateNow() Implements Control.RecalibrateNow

    End Sub

    ''' <summary>
    ''' Period is sent before Inactivity, the reverse of the parameter order, each as one raw byte.
    ''' </summary>
    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

        Data = "x" + Chr(Period) + Chr(Inactivity)
        Call Send(Data)

    End Sub

    Public Sub SSTopLeft() Implements Control.SSTopLeft

        Call LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)

    End Sub

    Public Sub SSBottomRight() Implements Control.SSBottomRight

        Call LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)

    End Sub

    Public Sub NDZTopLeft() Implements Control.NDZTopLeft

        Call LearnPreset(NONDWELL_TOP_LEFT_PRESET)

    End Sub

    Public Sub NDZBottomRight() Implements Control.NDZBottomRight

        Call LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET)

    End Sub

    ''' <summary>
    ''' Privacy switches are learn frames in the 81 to 95 range. Masks on uses the replace-all
    ''' number and masks off uses the uncover-all number.
    ''' </summary>
    Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn

        Call LearnPreset(PRIVACY_REPLACE_ALL)

    End Sub

    Public Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff

        Call LearnPreset(PRIVACY_UNCOVER_ALL)

    End Sub

    Public Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn

        Call LearnPreset(PRIVACY_SHOW_CURSOR)

    End Sub

    Public Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff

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

        Call LearnPreset(PRIVACY_CLEAR_CENTRAL)

    End Sub

    Public Sub PrivacyShowMaskStyle() Implements Control.PrivacyShowMaskStyle

        Call LearnPreset(PRIVACY_SHOW_STYLE)

    End Sub

    Public Sub PrivacyHideMaskStyle() Implements Control.PrivacyHideMaskStyle

        Call LearnPreset(PRIVACY_HIDE_STYLE)

    End Sub

    Public Sub PrivacySave() Implements Control.PrivacySave

        Call LearnPreset(PRIVACY_SAVE_PARAMETER)

    End Sub

    Public Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults

        Call LearnPreset(PRIVACY_INIT_PARAMETER)

    End Sub
    ''' <summary>
    ''' Two raw bytes after "g". The four PrivacyConfiguration methods near the end send their pairs
    ''' through here.
    ''' </summary>
    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

        Data = "g" & Chr(Byte1) & Chr(Byte2)
        Call Send(Data)

    End Sub
    ''' <summary>
    ''' Builds a frame made entirely of text: "y", the caption type as hex, a four-character row and
    ''' column field, a two-character colour, and two hex characters per caption letter. Position
    ''' and colour come from the SettingsCaptions radios at the time of the call, not from
    ''' parameters.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

        Dim CaptionTypeHex, CaptionLocation, CaptionColour As String
        Dim CaptionColumnLocation As String = "0000"
        Dim CaptionColourValue As String = "00"
        Dim CaptionHexValue As String
        Dim CaptionHexCode As String = "00"
        Dim CaptionMessageCode As String = Nothing
        Dim Index As Byte
        CaptionTypeHex = CharToHex(CaptionType)

        'calculate cap number from droplist/textbox
        CaptionLocation = CharToHex(CInt(12 - (Len(Caption) / 2)))
        CaptionHexValue = CharToHex(24 - Len(Caption))

        ''Work out Capiton parameters from options

        'Row Location
        'Top Row
        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True Then CaptionColumnLocation = "0000"
        If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True Then CaptionColumnLocation = "00" & CaptionLocation
        If SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Then CaptionColumnLocation = "00" & CaptionHexValue
        'Centre Row
        If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True Then CaptionColumnLocation = "0500"
        If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True Then CaptionColumnLocation = "05" & CaptionLocation
        If SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Then CaptionColumnLocation = "05" & CaptionHexValue
        'Bottom Row
        If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Then CaptionColumnLocation = "0A00"
        If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Then CaptionColumnLocation = "0A" & CaptionLocation
        If SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then CaptionColumnLocation = "0A" & CaptionHexValue

        'Caption Colour
        If SettingsCaptions.CaptionColourWhiteRadio.Checked = True Then CaptionColourValue = "00"
        If SettingsCaptions.CaptionColourYellowRadio.Checked = True Then CaptionColourValue = "01"
        If SettingsCaptions.CaptionColourPurpleRadio.Checked = True Then CaptionColourValue = "02"
        If SettingsCaptions.CaptionColourRedRadio.Checked = True Then CaptionColourValue = "03"
        If SettingsCaptions.CaptionColourCyanRadio.Checked = True Then CaptionColourValue = "04"
        If SettingsCaptions.CaptionColourGreenRadio.Checked = True Then CaptionColourValue = "05"
        If SettingsCaptions.CaptionColourBlueRadio.Checked = True Then CaptionColourValue = "06"

        ''loop around caption text and convert to hex codes
        For Index = 1 To Len(Caption)
            ' Letters A to Z map to 0 to 25 by subtracting &H41. Digits 1 to 9 subtract &H13,
            ' giving &H1E to &H26, and "0" is &H27, so the digits form one run after the letters.
            ' Any character outside these ranges and the Select list becomes "1B", the code used
            ' for a space.
            If (Mid(Caption, Index, 1) >= "A") And _
                (Mid(Caption, Index, 1) <= "Z") Then
                CaptionHexCode = CharToHex(Asc(Mid(Caption, Index, 1)) - &H41)                                      'A to Z
            ElseIf (Mid(Caption, Index, 1) >= "1") And _
                (Mid(Caption, Index, 1) <= "9") Then
                CaptionHexCode = CharToHex(Asc(Mid(Caption, Index, 1)) - &H13)                                      '1 to 9
            Else
                Select Case Mid(Caption, Index, 1)
                    Case "0" : CaptionHexCode = "27"
                    Case " " : CaptionHexCode = "1B"
                    Case "-" : CaptionHexCode = "4F"
                    Case "/" : CaptionHexCode = "4E"
                    Case "." : CaptionHexCode = "4C"
                    Case "," : CaptionHexCode = "4D"
                    Case ":" : CaptionHexCode = "4A"
                    Case "'" : CaptionHexCode = "4B"
                    Case "?" : CaptionHexCode = "1C"
                    Case "!" : CaptionHexCode = "1D"
                    Case "&" : CaptionHexCode = "1A"
                    Case Else : CaptionHexCode = "1B"                                            'space
                End Select
            End If
            CaptionMessageCode = CaptionMessageCode + CaptionHexCode
        Next
        ' Pads with "1B" from the current character count up to 20. Each character takes two hex
        ' digits, so Len\2 is the count: a 5-letter caption gets 16 pads and ends with 21 codes,
        ' while 21 or more letters get none. An empty caption starts as Nothing, whose length is
        ' 0, and gets 21 pads.
        For Index = (Len(CaptionMessageCode) \ 2) To 20
            CaptionMessageCode = CaptionMessageCode + "1B"
        Next
        ' Nothing in this frame is converted to raw bytes; the whole body travels as text
        ' characters.
        Data = "y" & CaptionTypeHex & CaptionColumnLocation & CaptionColourValue & CaptionMessageCode
        Call Send(Data)
    End Sub

    Public Sub ToggleCaptions() Implements Control.ToggleCaptions

        ' Sent as the literal text "q20"; ToggleCaptionMode sends "q04" the same way.
        Data = "q20"
        Call Send(Data)

    End Sub

    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

        Data = "q04"
        Call Send(Data)

    End Sub

    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

        ' Each value becomes CharToHex text after "B", unlike GotoPreset, which puts a raw byte
        ' after the same letter.
        Data = "B" & CharToHex(SectorNo)
        Data = Data & CharToHex(SectorStart)
        Data = Data & CharToHex(SectorEnd)
        Call Send(Data)

    End Sub

    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

        Data = "r8101041502FF"
        Call Send(Data)

    End Sub

    Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

        Data = "r8101041503FF"
        Call Send(Data)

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

    End Sub


    Public Sub DetectMics() Implements Control.DetectMics

    End Sub

    Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

    End Sub

    Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

    End Sub

    Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel


    End Sub
    ''' <summary>
    ''' TourNumber is not put in the frame; only "T" is sent. SetupForm disables the preset tour
    ''' start button and the tour number box.
    ''' </summary>
    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

        Data = "T"
        Call Send(Data)

    End Sub

    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

        ' The tour number goes out as one raw character after "^", the same letter that
        ' SetAutoHomeTour and SetAutoHomeTime put after "f".
        Data = "^" & Chr(TourNumber)
        Call Send(Data)

    End Sub

    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        Dim Block, Count, Byte1 As Byte

        ' MaxPresetNo here is the parameter. Blocks run from 0 to MaxPresetNo\8, each listing
        ' eight consecutive numbers, with numbers above the maximum sent as 0. For a maximum of
        ' 10, block 0 lists 1 to 8 and block 1 lists 9, 10 and six zeros; a maximum of 8 still
        ' produces block 1, all zeros.
        For Block = 0 To MaxPresetNo \ 8
            ' Dwell and the block index travel as hex text after "R00", each block as its own
            ' frame; TourNumber is not used.
            Data = "R" & "00" & CharToHex(Dwell) & CharToHex(Block)
            For Count = 1 To 8
                Byte1 = Count + (Block * 8)
                If Byte1 > MaxPresetNo Then Byte1 = 0
                Data = Data & CharToHex(Byte1)
            Next
            Call Send(Data)
        Next

    End Sub

    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern

        ' The tour number is one raw character after "P"; StopRecordPattern sends a bare "p" and
        ' does not send its TourNumber.
        Data = "P" & Chr(TourNumber)
        Call Send(Data)

    End Sub

    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

        Data = "p"
        Call Send(Data)

    End Sub

    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

        ' Dwell is halved by integer division before sending, so 10 goes out as 5 and 7 as 3.
        ' Speed is sent raw, not through ScaleSpeed, and TourNumber is not sent.
        Data = "t" & Chr(PresetNumber) & Chr(Speed) & Chr(Dwell \ 2)
        Call Send(Data)

    End Sub

    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

        ' This local hides the class Response buffer for the rest of the method.
        Dim Response As MsgBoxResult
        ChangeAddress = False
        ' Zero asks for confirmation first; cancelling returns False without sending anything.
        If NewAddress = &H0 Then
            'User has chosen to set an address of Zero, warn them what will happen

            Response = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
            If Response = MsgBoxResult.Cancel Then Exit Function
        End If

        ' Anything above 128, the highest address Send can put in its address byte, is replaced by
        ' 1. The settings box is updated to match, so the UI shows what was sent.
        If NewAddress > &H80 Then
            NewAddress = &H1
            MicSettings.NewAddress.Text = 1
            MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
        End If

        ' The change is two learn frames for 126 followed by a learn frame carrying the new
        ' address, with Camset.Delay(100) between them on top of the pause inside LearnPreset. All
        ' three go to the address in Camset.CurrentAddress, which this method leaves unchanged, so
        ' later commands use the old address until that box is updated.
        Call LearnPreset(126)
        Camset.Delay(100)
        Call LearnPreset(126)
        Camset.Delay(100)
        Call LearnPreset(NewAddress)
        ' True means the frames were sent; no reply is awaited.
        ChangeAddress = True

    End Function

    Public Sub ResetMic() Implements Control.ResetMic

        Data = "k"
        Call Send(Data)

    End Sub

    Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

        ' "80" goes out as two text characters, so the body is "W80".
        Data = "W" & "80"
        Call Send(Data)

    End Sub

    Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

        ' Matches the exact strings "1200" and "9600", the two entries SetupForm puts in the baud
        ' list. Any other string is ignored, and Protocol is never used.
        If BaudRate = "1200" Then Call LearnPreset(SET_1200_BAUD_PRESET)
        If BaudRate = "9600" Then Call LearnPreset(SET_9600_BAUD_PRESET)

    End Sub

    Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

    End Sub

    Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

    End Sub


    ''' <summary>
    ''' All thermal settings share this four-character frame: "Y", a command byte and two data
    ''' bytes, all raw.
    ''' </summary>
    Public Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)

        Data = "Y" & Chr(CommandByte) & Chr(DataByte1) & Chr(DataByte2)
        Call Send(Data)


    End Sub

    Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

        ' The command byte is 121, from SOFTLIMIT_BOTTOM_RIGHT_PRESET; open and close differ only
        ' in the last data byte.
        Call ThermalCommand(SOFTLIMIT_BOTTOM_RIGHT_PRESET, &H0, &H0)

    End Sub

    Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter

        Call ThermalCommand(SOFTLIMIT_BOTTOM_RIGHT_PRESET, &H0, &H1)

    End Sub

    Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain

        ' Gain, image flip, FFC, AGC and colour settings below each use a fixed command byte and
        ' choose the mode in the last data byte.
        Call ThermalCommand(&HA, &H0, &H0)

    End Sub

    Public Sub ThermalLowGain() Implements Control.ThermalLowGain

        Call ThermalCommand(&HA, &H0, &H1)

    End Sub

    Public Sub ThermalHighGain() Implements Control.ThermalHighGain

        Call ThermalCommand(&HA, &H0, &H2)

    End Sub

    Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn

        Call ThermalCommand(&H11, &H0, &H3)

    End Sub

    Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff

        Call ThermalCommand(&H11, &H0, &H0)

    End Sub

    Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto

        Call ThermalCommand(&HB, &H0, &H1)

    End Sub

    Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual

        Call ThermalCommand(&HB, &H0, &H0)

    End Sub

    Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram

        Call ThermalCommand(&H13, &H0, &H0)

    End Sub

    Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear

        Call ThermalCommand(&H13, &H0, &H5)

    End Sub

    Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright

        Call ThermalCommand(&H13, &H0, &H1)

    End Sub

    Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright

        Call ThermalCommand(&H13, &H0, &H2)

    End Sub

    Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual

        Call ThermalCommand(&H13, &H0, &H3)

    End Sub

    Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic

        Call ThermalCommand(&H13, &H0, &H6)

    End Sub

    Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot

        Call ThermalCommand(&H10, &H0, &H0)

    End Sub

    Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot

        Call ThermalCommand(&H10, &H0, &H1)

    End Sub

    Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion

        Call ThermalCommand(&H10, &H0, &H2)

    End Sub

    Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1

        Call ThermalCommand(&H10, &H0, &H5)

    End Sub

    Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2

        Call ThermalCommand(&H10, &H0, &H6)

    End Sub

    Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1

        Call ThermalCommand(&H10, &H0, &H8)

    End Sub

    Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2

        Call ThermalCommand(&H10, &H0, &H9)

    End Sub

    Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire

        Call ThermalCommand(&H10, &H0, &HA)

    End Sub

    Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia

        Call ThermalCommand(&H10, &H0, &H7)

    End Sub

    Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow

        Call ThermalCommand(&H10, &H0, &H4)

    End Sub

    Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow

        Call ThermalCommand(&H10, &H0, &H3)

    End Sub

    ''' <summary>
    ''' Contrast is narrowed to the Byte parameter of ThermalCommand, so a value outside 0 to 255
    ''' fails with an OverflowException before anything is sent.
    ''' </summary>
    Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

        Call ThermalCommand(&H14, &H0, Contrast)

    End Sub

    Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

        ' Split into high and low bytes: 1000 gives 1000\256 = 3 and 1000 Mod 256 = 232. Values
        ' above 65535 or below 0 give a byte out of range and fail the conversion.
        Call ThermalCommand(&H15, Brightness \ &H100, Brightness Mod &H100)

    End Sub

    Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

        Call ThermalCommand(&HC, &H0, &H0)

    End Sub

    Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod

        ' Same high and low byte split as ThermalSetBrightness, with the same 0 to 65535 range.
        Call ThermalCommand(&HD, FFCPeriod \ &H100, FFCPeriod Mod &H100)

    End Sub

    ''' <summary>
    ''' Turns a typed string of two-digit hex pairs into raw bytes and sends them as one frame, with
    ''' the address byte in front as usual.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand

        Dim Index As Integer
        Dim Temp As String

        Temp = Nothing
        Data = Nothing

        For Index = 1 To Len(Command)

            ' A character counts as a hex digit if IsNumeric accepts it or if it is an uppercase A
            ' to F. Lowercase a to f and every other character act as a separator.
            If IsNumeric(Mid(Command, Index, 1)) = True Or _
                (Mid(Command, Index, 1) Like "[A-F]") = True Then

                Temp = Temp & Mid(Command, Index, 1)

            Else

                ' A separator must close exactly two collected digits. "81 01 FF" gives three
                ' bytes, while a single digit such as "8 1", two separators in a row, a leading
                ' separator or a run of three digits stops with the error and sends nothing.
                If Len(Temp) = 2 Then
                    Data = Data & Chr(Val("&H" & Temp))
                    Temp = Nothing

                Else
                    MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub
                End If

            End If

        Next

        ' The last pair has no separator after it, so it is converted here; a trailing space
        ' leaves Temp empty and the command is rejected.
        If Len(Temp) = 2 Then

            Data = Data & Chr(Val("&H" & Temp))
            Temp = Nothing
            Call Send(Data)

        Else
            MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Sets up the serial port, returns the receiver to idle and sets Enabled, Visible, Checked or
    ''' Text on controls across many forms.
    ''' </summary>
    Public Sub SetupForm() Implements Control.SetupForm

        ' EnableListChanges stays False while the controls, including the Camset baud list, are
        ' changed, and is set back to True at the end.
        Camset.EnableListChanges = False
        ' 9600 here matches the 9600 selected in the baud list further down.
        Camset.SetupCommPort(9600, System.IO.Ports.Parity.None, 8, 2)
        ' Resetting MessageType drops any partly received reply or boot line from earlier use.
        MessageType = MessageTypeNothing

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
        PresetsTours.TourMethod2SpeedText.Enabled = True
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
        ' The wiring options are locked, with four-wire checked.
        CamsetSettings.TwoWire.Enabled = False
        CamsetSettings.HalfDuplex.Enabled = False
        CamsetSettings.FourWire.Enabled = False
        CamsetSettings.FourWire.Checked = True

        AuxQuickStart.MenuButton.Enabled = False
        PTZControls.UpButton.Enabled = True
        PTZControls.ZoomOutButton.Enabled = True
        PTZControls.ZoomInButton.Enabled = True
        AuxQuickStart.OnScreenDataCheck.Enabled = False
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
        Camset.ShowBootMessageToolStripMenuItem.Enabled = False
        Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
        Camset.ResetMICToolStripMenuItem.Enabled = True
        MicSettings.NewAddress.Enabled = True
        Camset.CurrentAddress.Enabled = True
        Camset.SiteText.Visible = False
        Camset.SiteLabel.Visible = False
        Camset.CamsetBaudRateList.Enabled = True
        Camset.CamsetBaudRateList.Items.Clear()
        Camset.CamsetBaudRateList.Items.Add("1200")
        Camset.CamsetBaudRateList.Items.Add("9600")
        Camset.CamsetBaudRateList.SelectedItem = "9600"

        PresetsTours.PlayTourButton.Enabled = True
        PresetsTours.PatternTourNumberText.Enabled = True
        MicSettings.MicProtocolList.Enabled = False
        AuxQuickStart.AuxValueText.Enabled = False
        AuxQuickStart.AuxOnButton.Enabled = False
        AuxQuickStart.AuxOffButton.Enabled = False
        SettingsCamera.ApplyLensRecalButton.Enabled = True
        SettingsCamera.LensRecalPeriodText.Enabled = True
        SettingsCamera.LensRecalInactivityText.Enabled = True
        SettingsCamera.RecalibrateNowButton.Enabled = False
        SettingsControl.PanReverseOffRadio.Enabled = False
        SettingsControl.PanReverseOnRadio.Enabled = True
        ' Pan reverse has one learn number only, so it is offered as a single Toggle radio with
        ' the Off radio hidden.
        SettingsControl.PanReverseOnRadio.Text = "Toggle"
        SettingsControl.PanReverseOffRadio.Visible = False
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
        SettingsIRLowlight.PhotocellIROffRadio.Enabled = False
        SettingsIRLowlight.PhotocellIROnRadio.Enabled = False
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
        ' Multi-alarm positions 1 to 8 are enabled, matching learn numbers 50 to 57 in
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
        SettingsControl.HomeToPatternRadio.Enabled = False
        SettingsControl.HomeToPresetRadio.Enabled = True
        SettingsControl.SetHomeTimeButton.Enabled = True
        SettingsControl.HomeSecondsText.Enabled = False
        SettingsControl.HomeMinutesText.Enabled = True
        DefaultLoader.GetMicSettings.Enabled = False
        DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
        DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
        DefaultLoader.SaveDefaultsButton.Enabled = True
        DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True
        SettingsControl.LearnHomePositionButton.Enabled = True
        SettingsIRLowlight.IRIlluminationOnRadio.Enabled = False
        SettingsIRLowlight.IRIlluminationOffRadio.Enabled = False
        MotorTestMain.MotorTestClearButton.Enabled = True
        MotorTestPTZ.MotorTestGoPreset2Button.Enabled = True
        MotorTestPTZ.MotorTestGoPreset1Button.Enabled = True
        MotorTestPTZ.LatchPTZCheckbox.Enabled = True
        MotorTestMain.PSULevelLabel.Enabled = True
        ' Both control-card radios are enabled because PotTest chooses its supply voltage scale
        ' from MotorTest6EControlCardRadio.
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
        DirectCommand.SendDirectCommandButton.Enabled = True
        DirectCommand.DirectCommandtext.Enabled = True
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

        Camset.EnableListChanges = True


    End Sub

    Public Sub GetMicStatus() Implements Control.GetMicStatus

    End Sub

    Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset

        Dim Hours As Integer

        ' Hours holds the minutes entered in HomeMinutesText. After an invalid entry the message
        ' is shown and nothing is sent. Val of "12.7" is rounded to
        ' 13.
        If IsNumeric(SettingsControl.HomeMinutesText.Text) And Len(SettingsControl.HomeMinutesText.Text) > 0 Then
            Hours = Val(SettingsControl.HomeMinutesText.Text)
        Else
            MsgBox("Minutes value not valid", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If

        ' 255 is the largest minute count one raw byte can carry. The frame is "f", the target
        ' letter "B", a 1 and the minutes, so 30 minutes sends "fB" & Chr(1) & Chr(30).
        If Hours > 255 Then MsgBox("This home time is too large, please enter a value up to 255 minutes.", MsgBoxStyle.OkOnly, "Info") : Exit Sub
        Data = "fB" & Chr(1) & Chr(Hours)
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Same validation and limit as SetAutoHomePreset, with "^" in place of "B" as the target
    ''' letter.
    ''' </summary>
    Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour

        Dim Hours As Integer

        If IsNumeric(SettingsControl.HomeMinutesText.Text) And Len(SettingsControl.HomeMinutesText.Text) > 0 Then
            Hours = Val(SettingsControl.HomeMinutesText.Text)
        Else
            MsgBox("Minutes value not valid", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If

        If Hours > 255 Then MsgBox("This home time is too large, please enter a value up to 255 minutes.", MsgBoxStyle.OkOnly, "Info") : Exit Sub
        Data = "f^" & Chr(1) & Chr(Hours)
        Call Send(Data)

    End Sub

    Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern

    End Sub

    Public Sub AutoHomeOff() Implements Control.AutoHomeOff

        ' Three zero bytes after "f"; SetAutoHomeTime sends the same frame when the off radio is
        ' checked.
        Data = "f" & Chr(0) & Chr(0) & Chr(0)
        Call Send(Data)

    End Sub

    Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime


        ' Seconds become whole minutes by integer division, so 150 gives 2 and anything under 60
        ' gives 0. The 255-minute limit allows up to 15359 seconds.
        If Seconds \ 60 <= 255 Then
            If SettingsControl.AutoHomeOffRadio.Checked = True Then
                Data = "f" & Chr(0) & Chr(0) & Chr(0)
                Call Send(Data)
            Else
                ' Unlike SetAutoHomePreset and SetAutoHomeTour, the third byte here is 0. The
                ' preset and tour radios are tested separately, so each checked one sends its own
                ' frame.
                If SettingsControl.HomeToPresetRadio.Checked = True Then
                    Data = "f" & "B" & Chr(0) & Chr(Seconds \ 60)
                    Call Send(Data)
                End If
                If SettingsControl.HomeToTourRadio.Checked = True Then
                    Data = "f" & "^" & Chr(0) & Chr(Seconds \ 60)
                    Call Send(Data)
                End If
            End If
        Else
            MsgBox("This home time is too large, please enter a value up to 255 minutes.", MsgBoxStyle.OkOnly, "Info")
        End If

    End Sub

    Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux

    End Sub

    Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand


    End Sub

    Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand


    End Function

    Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset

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
    ''' Each configuration sends two PrivacyCommand frames. Val reads the "&amp;H" strings as
    ''' hexadecimal before they narrow to Byte.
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
