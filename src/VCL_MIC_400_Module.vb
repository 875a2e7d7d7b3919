' Drives a pan, tilt and zoom unit over a serial port. Command methods put a short body in the
' Data field, usually one letter plus argument characters, and Send adds an address byte taken
' from Camset.CurrentAddress before handing the frame to Communications.Transmit. Many settings
' are sent as LearnPreset calls with reserved preset numbers rather than as separate commands.
' Incoming bytes reach ReceiveData one at a time, which builds boot text or a reply in the
' Response field; query methods send a request and then call WaitForResponse, which pumps the
' message loop until Response is long enough or time runs out, then resets the parser. SetupForm
' opens the port and sets up the shared forms for this unit.
#Region " Imports "

Imports System.IO.Ports

#End Region 'Imports

Module VCL_MIC_400_Module
    ''' <summary>
    ''' Members with empty bodies still satisfy the Control interface and do nothing when called, so
    ''' a caller can use any interface member on this unit without a type check.
    ''' </summary>
    Public Class VCL_MIC_400
        Implements Control

#Region " Declarations "

        ''' <summary>
        ''' Scratch field holding the body of the most recent command; each command method
        ''' overwrites it just before calling Send, so its value between calls carries no meaning.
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
        ''' Text form of the bytes gathered by ReceiveData, one character per byte; WaitForResponse
        ''' clears it at the start of each wait and the query methods read it by 1-based position
        ''' with Mid and Asc.
        ''' </summary>
        Private Response As String
        ''' <summary>
        ''' Last byte that ReceiveData ran all the way through; a 10 here lets the next byte decide
        ''' between boot text and a reply. Bytes that make ReceiveData exit early do not update it.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Parser state holding one of the MessageType constants; once a reply has started,
        ''' ReceiveData itself never ends it, so it stays a reply until WaitForResponse or SetupForm
        ''' sets it back to MessageTypeNothing.
        ''' </summary>
        Private MessageType As Byte 'none/10,0,0,0,0,0,13,85/22,53/130
        ''' <summary>
        ''' Set to 0 when boot text starts and to 2 when a reply starts after a 10, then raised only
        ''' for boot bytes, whether or not the byte is kept.
        ''' </summary>
        Private ReceiveCount As Integer
        Private ResponseLength As Integer
        Private ResponseSaved As Boolean
        ''' <summary>
        ''' PotTest also acts on 6 to 9, which learn or recall presets 1 and 2; any value above 0 is
        ''' acted on once and then put back to 0.
        ''' </summary>
        Private PotTestControl As Integer '0=position read,1=up,2=down,3=left,4=right,5=stop
        Private CommsDirection As Byte 'stores what type of comms we have MIC to PC, PC to MIC, both same or both different
        Private StartCommsSelection As Integer 'stores what we are testing,mic,cam or alarm
        Private TestCancelled As Boolean

        Private XPos As Integer

#Region " Receive Message Types "

        ''' <summary>
        ''' Highest preset number that MaxPreset reports; several setting presets below use numbers
        ''' above it.
        ''' </summary>
        Const MaxPresetNo As Integer = 63

        ''' <summary>
        ''' States for the ReceiveData parser, held in MessageType: nothing in progress, boot text
        ''' being collected, or a reply being collected.
        ''' </summary>
        Const MessageTypeNothing As Integer = 0
        Const MessageTypeBoot As Integer = 1
        Const MessageTypeReply As Integer = 2

#End Region 'Receive Message Types

#Region " Direct Commands to MIC "

        ''' <summary>
        ''' Highest speed value a movement frame carries; ReceiveData also uses it as the upper
        ''' bound of printable boot characters, since both limits are 127.
        ''' </summary>
        Const MaxSpeed As Integer = 127

#End Region 'Direct Commands to MIC

#Region " Preset Commands "

        ''' <summary>
        ''' These numbers are passed to LearnPreset, so each of these setting changes goes out as a
        ''' "G" frame carrying one of them; only HOME_POSITION, MULTI_ALARM_PRESET, WASHWIPE_PRESET
        ''' and AUTO_ALARM_GOTO_PRESET lie within 1 to MaxPresetNo.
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
        Const IR_ILLUMINATION_ON_PRESET As Integer = 99
        Const IR_ILLUMINATION_OFF_PRESET As Integer = 100

#Region " Privacy 4 Commands "

        ''' <summary>
        ''' Bounds of the privacy preset block, 81 to 95; every privacy preset below falls inside
        ''' it, and PRIVACY_SET_WHOLE shares 95 with the end bound.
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

#End Region 'Privacy 4 Commands

        Const AUTO_ALARM_ON_PRESET As Integer = 115
        Const AUTO_ALARM_OFF_PRESET As Integer = 116
        Const AUTO_LOWLIGHT_ON_PRESET As Integer = 124
        Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 125
        Const SET_9600_BAUD_PRESET As Integer = 105
        Const SET_1200_BAUD_PRESET As Integer = 106
        Const PTZ_SCALE_ON As Integer = 111
        Const PTZ_SCALE_OFF As Integer = 112

#End Region 'Preset Commands

#Region " Get Settings Data"

        ''' <summary>
        ''' Single-bit masks: the first eight run 1 to 128, the next eight run 1 to 128 again and
        ''' HOME_TO_PRESET restarts at 1, so a mask only has meaning together with the byte it is
        ''' tested against.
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

#End Region

        'Scale Speed Accrodingly
        Private PanSpeed As Integer
        ''' <summary>
        ''' Together with PanSpeed above, these fields are hidden inside PotTest by locals of the
        ''' same names, so the speeds PotTest decodes stay local and these fields are not changed
        ''' there.
        ''' </summary>
        Private TiltSpeed As Integer

#End Region ' Declarations

#Region " Subs "

        ''' <summary>
        ''' Sets CommsDirection and nothing else; the serial port is configured in SetupForm, not
        ''' here.
        ''' </summary>
        Public Sub New()
            CommsDirection = 2   'Set communications to both to begin with
        End Sub 'New

#Region " Privacy 4 Commands"

#End Region 'Privacy 4 Commands

#Region " Position Commands "

        Public Function GetPosition() As MICPosition Implements Control.GetPosition
            Dim CurrentPosition As MICPosition
            Return CurrentPosition
        End Function 'GetPosition

        ''' <summary>
        ''' Stores the home position as preset 1, the same number that PotTest learns for value 6
        ''' and recalls for value 8.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub 'LearnHomePosition

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub 'GoToPosition

        ''' <summary>
        ''' Runs one step of the motor test per call. With PotTestControl at 0 it asks for a status
        ''' frame and updates the readings, running statistics, XML log and graph; with 1 to 9 it
        ''' sends one movement, stop or preset command and drops back to 0, so the next call reads
        ''' status again.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest

            Select Case PotTestControl
                Case 0
                    ' Status request; the reply must reach 20 bytes within 500 ms for
                    ' WaitForResponse to report success.
                    Data = "z"
                    Send(Data)
                    ' On success Response holds the whole reply with the byte that started it at
                    ' position 1, so the byte numbers used below count from that byte.
                    If WaitForResponse(500, 20) Then
                        'if we get a valid response we want to decode the data coming back
                        'Pan Position is bytes 9 and 10
                        'Pan PWM is bytes 7 and 8
                        'Pan Speed is bytes 5 and 6
                        'Tilt Position is bytes 17 and 18
                        'Tilt PWM is bytes 15 and 16
                        'Tilt Speed is bytes 13 and 14
                        'PSU level is bytes 19 and 20
                        Dim Pan_Position As Integer
                        Dim PanPWM As Integer
                        Dim PanSpeed As Integer
                        Dim TiltPosition As Integer
                        Dim TiltPWM As Integer
                        Dim TiltSpeed As Integer
                        Dim PSULevel As Single
                        Dim PSUA2Dvalue As Integer
                        'combine both bytes together to get the pan position (high byte*256+low byte)
                        Pan_Position = Asc(Mid(Response, 9, 1)) * 256 +
                                      Asc(Mid(Response, 10, 1))
                        'combine both bytes together to get the tilt position (high byte*256+low byte)
                        TiltPosition = Asc(Mid(Response, 17, 1)) * 256 +
                                      Asc(Mid(Response, 18, 1))
                        'combine both bytes together to get the pan pwm (high byte*256+low byte)
                        PanPWM = Asc(Mid(Response, 7, 1)) * 256 +
                                      Asc(Mid(Response, 8, 1))
                        'combine both bytes together to get the tilt pwm (high byte*256+low byte)

                        TiltPWM = Asc(Mid(Response, 15, 1)) * 256 +
                                      Asc(Mid(Response, 16, 1))
                        'combine both bytes together to get the pan speed (high byte*256+low byte)
                        PanSpeed = Asc(Mid(Response, 5, 1)) * 256 +
                                      Asc(Mid(Response, 6, 1))
                        'combine both bytes together to get the tilt speed (high byte*256+low byte)
                        TiltSpeed = Asc(Mid(Response, 13, 1)) * 256 +
                                      Asc(Mid(Response, 14, 1))
                        'combine both bytes together to get the PSU level (high byte*256+low byte)
                        PSUA2Dvalue = Asc(Mid(Response, 19, 1)) * 256 +
                                      Asc(Mid(Response, 20, 1))
                        'Scale PSU value to volts

                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked Then
                            ' 6E control card scaling: an A/D value of 600 gives 600 * 2 / 100 =
                            ' 12.00 V.
                            PSULevel = PSUA2Dvalue * 2 / 100
                        Else
                            ' Any other card: 600 * 0.04981 = 29.886, shown as 29.89 V by the
                            ' "0.00" format below.
                            PSULevel = PSUA2Dvalue * 0.04981
                        End If

                        ' Minimum and maximum only widen here; nothing in this class resets them,
                        ' so they cover every reading since Camset last set them.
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

                        'average them
                        Camset.PotTestReading += 1
                        ' Averages are running totals divided by the count: PWM readings of 100,
                        ' 110 and 120 give 330 / 3 = 110. PotTestReading rises alongside PWMCount;
                        ' the XML log receives PWMCount and the graph receives PotTestReading.
                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += PanPWM
                        Camset.TiltPWMTotal += TiltPWM
                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount

                        'display readings in labels
                        MotorTestMain.PanPosLabel.Text = Format(Pan_Position)
                        MotorTestMain.PanPWMLabel.Text = Format(PanPWM)
                        MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed)

                        MotorTestMain.TiltPosLabel.Text = Format(TiltPosition)
                        MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM)
                        MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed)
                        'display average PWM values
                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM)
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM)
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM)

                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM)
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM)
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM)
                        ' Volts are shown to two decimals with a " V" suffix, for example "12.00
                        ' V".
                        MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") + " V"
                        'write to xml file
                        MotorTestMain.WritePotTestToXML(Camset.PWMCount, Pan_Position, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, _
                                                        TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                        ' The graph gets the same values as the XML log, but indexed by
                        ' PotTestReading instead of PWMCount.
                        MotorTestMain.PlotGraph(Camset.PotTestReading, Pan_Position, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, _
                                                TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                    Else
                        ' No full reply within 500 ms: pause another 500 ms, then drop any partial
                        ' reply, leaving every statistic unchanged so the next call starts with a
                        ' fresh request.
                        Camset.Delay(500)
                        Response = ""
                    End If
                Case 1
                    ' Speed comes straight from the motor test track bar and is scaled inside Up
                    ' by ScaleSpeed; resetting PotTestControl makes this a single command rather
                    ' than one per call.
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
                    ' Values 6 to 9 learn or recall preset 1, HOME_POSITION, and preset 2.
                    LearnPreset(HOME_POSITION)
                    PotTestControl = 0
                Case 7
                    LearnPreset(HOME_POSITION + 1)
                    PotTestControl = 0
                Case 8
                    GotoPreset(HOME_POSITION)
                    PotTestControl = 0
                Case 9
                    GotoPreset(HOME_POSITION + 1)
                    PotTestControl = 0
            End Select
        End Sub 'PotTest

        ''' <summary>
        ''' Parses the incoming stream one byte at a time with MessageType and PreviousByte, so it
        ''' must see every byte in order. A byte of 128 or more while idle, or any byte other than
        ''' 13 after a 10, starts a reply; 10 then 13 starts boot text, which is kept until the next
        ''' 10.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim tempdata As String
            Dim CameraIDpos As Integer
            CameraIDpos = 0
            tempdata = ""
            ' Every byte is passed on as CharToHex text before parsing, including bytes the parser
            ' later drops.
            Universal_Camset.Communications.Receive(CharToHex((Receive)))
            ' check if there is new boot message
            'first check if one is being received
            If (MessageType = MessageTypeNothing) And (Receive >= 128) Then
                MessageType = MessageTypeReply
                Response = Chr(Receive)
                Exit Sub
            End If

            ' Inside a reply every byte is appended, 10 and 13 included, and the sub returns
            ' before the 10 check below, so a reply only ends when WaitForResponse or SetupForm
            ' sets MessageType back to nothing.
            If MessageType = MessageTypeReply Then
                Response = Response & Chr(Receive)
                Exit Sub
            End If

            ' A 10 ends boot text; while idle it only clears Response and the state fields.
            If Receive = 10 Then
                'display the boot message
                If MessageType = MessageTypeBoot Then
                    ' Example: with "ID is:" starting at position 5, positions 11 to 13 are
                    ' examined and only digits are kept, so "ID is: 12" yields "12" because the
                    ' space at 11 is skipped rather than ending the search.
                    CameraIDpos = InStr(Response, "ID is:", CompareMethod.Binary)
                    If CameraIDpos > 0 Then
                        For ByteCount As Integer = 1 To 3
                            If Mid(Response, CameraIDpos + 5 + ByteCount, 1) Like "[0-9]" Then
                                tempdata = tempdata + Mid(Response, CameraIDpos + 5 + ByteCount, 1)
                            End If
                        Next ByteCount
                        ' When the ID marker is found the boot display is cleared before this line
                        ' is added, and CurrentAddress is overwritten; Send reads that box for
                        ' every frame, so later commands go to the reported address. With no
                        ' digits the box becomes empty, which Send reads as 0 and turns into an
                        ' address byte of 127.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = tempdata
                    End If
                    ' Boot lines accumulate in BootMessage with a new line after each, so several
                    ' boot lines in a row are all shown.
                    Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbNewLine
                End If
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' Decides the byte after a 10: 13 starts boot text, and anything else starts a reply
            ' that keeps the 10 as character 1, so Response holds both bytes and ReceiveCount
            ' starts at 2. Two 10s in a row therefore start a reply.
            If (MessageType = MessageTypeNothing) And (PreviousByte = 10) Then
                'if less than 32 then boot message else normal reply
                If Receive = 13 Then
                    ' PreviousByte stays 10 because the sub exits early, but MessageType is no
                    ' longer nothing, so the check above does not run again for the next byte.
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                    Exit Sub
                Else
                    MessageType = MessageTypeReply
                    Response = Chr(PreviousByte) & Chr(Receive)
                    ReceiveCount = 2
                    Exit Sub
                End If
            End If
            ' Boot text keeps only bytes 32 to 127; control characters and top-bit bytes are
            ' dropped but still counted in ReceiveCount.
            If MessageType = MessageTypeBoot Then
                If (Receive >= 32) And (Receive <= MaxSpeed) Then
                    Response = Response & Chr(Receive)
                End If
                ReceiveCount += 1
            End If
            ' Only bytes that reach this point are remembered, so PreviousByte is the last idle or
            ' boot byte, never a reply byte or a byte that started a message.
            PreviousByte = Receive
        End Sub 'ReceiveData

        ''' <summary>
        ''' Checks a frame whose last character is a check byte: every earlier character is XORed
        ''' together, the top bit is flipped, and the result must equal the last character. Example:
        ''' characters 130, 85 and 64 XOR to 151, flipping the top bit gives 23, so the frame is
        ''' valid only if it ends in Chr(23).
        ''' </summary>
        Public Function CheckCS(ByVal Command As String) As Boolean
            Dim BytesSent As Byte
            Dim CheckSum As Byte
            CheckSum = 0
            ' The loop stops one short of the end so the check byte itself is left out of the XOR.
            For BytesSent = 1 To Len(Command) - 1
                CheckSum = CheckSum Xor Asc(Mid(Command, BytesSent, 1))
            Next BytesSent
            ' CheckSum is a Byte, so the 128 is applied with Xor. This gives the same byte as a
            ' wrapping sum when the XOR is already 128 or more.
            CheckSum = CheckSum Xor 128
            If CheckSum = Asc(Mid(Command, Len(Command), 1)) Then
                CheckCS = True
            Else
                CheckCS = False
            End If
        End Function 'CheckCS

        ''' <summary>
        ''' Holds the caller while keeping the message loop running: it clears Response, then calls
        ''' Application.DoEvents until Response reaches NumberOfBytes characters or WaitmS has
        ''' passed. Extra bytes that arrive before the length check are kept and shown too.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
            Dim StartTime As Double
            Dim ResponseCount As Integer
            ' Any bytes already in Response are dropped, so the query methods call this straight
            ' after Send.
            Response = ""
            StartTime = DateAndTime.Timer
            ' DateAndTime.Timer counts seconds since midnight, so the elapsed time is taken modulo
            ' 86400 to survive the wrap: starting at 86399.8 and reading 0.3 gives (0.3 - 86399.8
            ' + 86400) Mod 86400 = 0.5 s, which meets a 500 ms limit.
            Do Until (Len(Response) >= NumberOfBytes) Or (((DateAndTime.Timer - StartTime + 86400) Mod 86400) >= WaitmS / 1000)
                Application.DoEvents()
            Loop
            ' On success every received byte is written to the receive status label as CharToHex
            ' text followed by a comma.
            If Len(Response) >= NumberOfBytes Then
                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For ResponseCount = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, ResponseCount, 1))) & ","
                Next ResponseCount
                WaitForResponse = True
            Else
                WaitForResponse = False
            End If
            ' The reset runs on success and on timeout alike, so bytes that arrive late are parsed
            ' from the idle state.
            MessageType = MessageTypeNothing
        End Function 'WaitforResponse

        ''' <summary>
        ''' Stores the next PotTest action; it takes effect on the next PotTest call, not
        ''' immediately.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub 'SetPotTestControl


#End Region 'Position Commands

#Region " Camera Control Commands "

#Region " Preset Commands "

        ''' <summary>
        ''' Returns MaxPresetNo, 63, as a constant without asking the unit.
        ''' </summary>
        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            MaxPreset = MaxPresetNo
        End Function 'MaxPreset

        ''' <summary>
        ''' Recalls a preset with "B" plus the preset number as one character; unlike LearnPreset it
        ''' sends at once, with no pause.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = "B" + Chr(Preset)
            Send(Data)
        End Sub 'GotoPreset

        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            ' The 50 ms pause before every "G" frame keeps back-to-back LearnPreset calls, such as
            ' the three in ChangeAddress, at least 50 ms apart.
            Camset.Delay(50)
            Data = "G" + Chr(Preset)
            Send(Data)
        End Sub 'LearnPreset

#End Region 'Preset Commands

#Region " PTZ Commands "

        'Scale speed value to VCL 400 speed range
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            ' Maps a 0 to 100 percent speed onto 1 to 127. The product is rounded when stored as
            ' an Integer, halves going to the even value: 50 gives 63.5, stored as 64; 100 gives
            ' 127; 0 gives 0 and is raised to 1; 200 gives 254 and is capped at 127.
            ScaleSpeed = (1.27 * SpeedPercent)
            If ScaleSpeed < 1 Then ScaleSpeed = 1
            If ScaleSpeed > MaxSpeed Then ScaleSpeed = MaxSpeed
        End Function 'ScaleSpeed
        'Send command
        Public Sub Send(ByVal Data As String)
            ' The address byte is address minus 1 plus 128, so address 1 sends Chr(128) and
            ' address 3 sends Chr(130). Camset.CurrentAddress is read on every frame, so it must
            ' hold the unit's present address. Address 128 sends Chr(255), the highest a byte holds,
            ' so an address above 128 sends nothing. The parameter shadows the Data field, so adding
            ' the address here leaves the field without it.
            If Val(Camset.CurrentAddress.Text) > 128 Then Exit Sub
            ' Chr of the computed value forms the address byte, followed unchanged by the command
            ' body; a blank or non-numeric address reads as 0 and gives Chr(127).
            Data = Chr(Val(Camset.CurrentAddress.Text) - 1 + 128) + Data
            ' Every command in this class reaches the port through this call, so a change to
            ' framing here applies to all of them.
            Communications.Transmit(Data)
        End Sub 'Send
        'Movement commands
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up
            ' Movement frames are a direction letter followed by the scaled speed as one
            ' character: 50 percent upward sends "U" and Chr(64). The four letters are U, N, L and
            ' R.
            Data = "U" + Chr(ScaleSpeed(Speed))
            Send(Data)
        End Sub 'Up
        Public Sub Down(ByVal Speed As Integer) Implements Control.Down
            Data = "N" + Chr(ScaleSpeed(Speed))
            Send(Data)
        End Sub 'Down
        Public Sub Left(ByVal Speed As Integer) Implements Control.Left
            Data = "L" + Chr(ScaleSpeed(Speed))
            Send(Data)
        End Sub 'Left
        Public Sub Right(ByVal Speed As Integer) Implements Control.Right
            Data = "R" + Chr(ScaleSpeed(Speed))
            Send(Data)
        End Sub 'Right
        ''' <summary>
        ''' Sends four separate frames, each with its own address byte. The "+" here is a
        ''' one-character body, unlike the thermal commands, which start with "+" and carry more
        ''' characters.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic
            'stop tilt and pan
            Data = "u"
            Send(Data)
            Data = "r"
            Send(Data)
            'stop zoom and focus
            Data = "+"
            Send(Data)
            Data = "-"
            Send(Data)
        End Sub 'Stop
        'Zoom and Focus
        Public Sub ZoomIn() Implements Control.ZoomIn
            ' Zoom, focus and iris bodies are single characters with no speed argument, unlike the
            ' movement commands.
            Data = ":"
            Send(Data)
        End Sub 'ZoomIn
        Public Sub ZoomOut() Implements Control.ZoomOut
            Data = ";"
            Send(Data)
        End Sub 'ZoomOut
        Public Sub FocusNear() Implements Control.FocusNear
            Data = "<"
            Send(Data)
        End Sub 'FocusNear
        Public Sub FocusFar() Implements Control.FocusFar
            Data = "="
            Send(Data)
        End Sub 'FocusFar
        'Iris
        Public Sub IrisOpen() Implements Control.IrisOpen
            'open iris
            Data = ">"
            Send(Data)
        End Sub 'IrisOpen()
        Public Sub IrisClose() Implements Control.IrisClose
            'close down iris
            Data = "?"
            Send(Data)
        End Sub 'IrisClose()
        ''' <summary>
        ''' Auto and manual iris differ only by letter case, "M" and "m", as do AutoFocus and
        ''' ManualFocus with "A" and "a".
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            Data = "M"
            Send(Data)
        End Sub 'AutoIris()
        Public Sub ManualIris() Implements Control.ManualIris
            Data = "m"
            Send(Data)
        End Sub 'ManualIris

#End Region 'PTZ Commands

#Region " Aux Commands "
        'Focus
        Public Sub AutoFocus() Implements Control.AutoFocus
            Data = "A"
            Send(Data)
        End Sub 'AutoFocus
        Public Sub ManualFocus() Implements Control.ManualFocus
            Data = "a"
            Send(Data)
        End Sub 'FocusManual
        'Auxilleries
        Public Sub Wiper() Implements Control.Wiper
            ' The checkbox is read at call time, so it must already show the wanted state: checked
            ' sends "\" and unchecked sends "|".
            If AuxQuickStart.WiperCheck.Checked Then
                Data = "\"
                Send(Data)
            Else
                Data = "|"
                Send(Data)
            End If
        End Sub 'Wiper
        Public Sub PTZScale() Implements Control.PTZScale

            ' PTZ scale is switched through LearnPreset with 111 or 112, so it goes out as a "G"
            ' frame after the 50 ms pause.
            If AuxQuickStart.PTZScaleCheck.Checked Then
                LearnPreset(PTZ_SCALE_ON)
            Else
                LearnPreset(PTZ_SCALE_OFF)
            End If
        End Sub 'PTZScale
        Public Sub Washer() Implements Control.Washer
            ' Same pattern as Wiper: "[" when checked, "{" otherwise. SetSerialNumber's longer
            ' body also starts with "[".
            If AuxQuickStart.WasherCheck.Checked Then
                Data = "["
                Send(Data)
            Else
                Data = "{"
                Send(Data)
            End If
        End Sub 'Washer
        Public Sub IR() Implements Control.IR
            ' Checked sends "]" and unchecked "}"; the box is read at call time.
            If AuxQuickStart.IRCheck.Checked Then
                Data = "]"
                Send(Data)
            Else
                Data = "}"
                Send(Data)
            End If
        End Sub 'IR
        Public Sub DigitalZoom() Implements Control.DigitalZoom

        End Sub   'Digital Zoom
        Public Sub AutoPan() Implements Control.AutoPan

        End Sub 'AutoPan

#End Region 'Aux Commands

#End Region 'Camera Control Commands

#Region " Camera Setup Commands "

#Region " Camera Commands "
        ''' <summary>
        ''' SetupForm relabels the pan reverse On radio as "Toggle" and hides the Off radio; this
        ''' preset 117 frame is the only pan reverse frame this class sends.
        ''' </summary>
        Public Sub PanReverseOn() Implements Control.PanReverseOn
            LearnPreset(PAN_REVERSE_ON_PRESET)
        End Sub 'PanReverseOn
        Public Sub PanReverseOff() Implements Control.PanReverseOff

        End Sub 'PanReverseOff
        ''' <summary>
        ''' Tilt reverse, image flip and the settings below each send a matching on or off preset
        ''' through LearnPreset, whereas pan reverse has the single toggle above.
        ''' </summary>
        Public Sub TiltReverseOn() Implements Control.TiltReverseOn
            LearnPreset(TILT_REVERSE_ON_PRESET)
        End Sub 'TiltReverseOn
        Public Sub TiltReverseOff() Implements Control.TiltReverseOff
            LearnPreset(TILT_REVERSE_OFF_PRESET)
        End Sub 'TiltReverseOff
        Public Sub ImageFlipOn() Implements Control.ImageFlipOn
            LearnPreset(PICTURE_FLIP_MIRROR_ON_PRESET)
        End Sub 'ImageFlipOn
        Public Sub ImageFlipOff() Implements Control.ImageFlipOff
            LearnPreset(PICTURE_FLIP_MIRROR_OFF_PRESET)
        End Sub 'ImageFlipOff
        Public Sub WashWipeOn() Implements Control.WashWipeOn
            LearnPreset(WASHWIPE_ON_PRESET)
        End Sub 'WashWipeOn
        Public Sub WashWipeOff() Implements Control.WashWipeOff
            LearnPreset(WASHWIPE_OFF_PRESET)
        End Sub 'WashWipeOff
        Public Sub AutoAlarmOn() Implements Control.AutoAlarmOn
            LearnPreset(AUTO_ALARM_ON_PRESET)
        End Sub 'AutoAlarmOn
        Public Sub AutoAlarmOff() Implements Control.AutoAlarmOff
            LearnPreset(AUTO_ALARM_OFF_PRESET)
        End Sub 'AutoAlarmOff
        ''' <summary>
        ''' Multi alarm on and off are presets 109 and 110; MULTI_ALARM_PRESET, 50, is separate and
        ''' serves as the base for LearnMultiAlarmPos.
        ''' </summary>
        Public Sub MultiAlarmOn() Implements Control.MultiAlarmOn
            LearnPreset(MULTI_ALARM_ON_PRESET)
        End Sub 'MultiAlarmOn
        Public Sub MultiAlarmOff() Implements Control.MultiAlarmOff
            LearnPreset(MULTI_ALARM_OFF_PRESET)
        End Sub 'MultiAlarmOff
        Public Sub DigitalZoomOn() Implements Control.DigitalZoomOn
            LearnPreset(DIGITAL_ZOOM_ENABLE)
        End Sub 'DigitalZoomOn
        Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff
            LearnPreset(DIGITAL_ZOOM_DISABLE)
        End Sub 'DigitalZoomOff
        Public Sub AutoLowlightOn() Implements Control.AutoLowlightOn
            LearnPreset(AUTO_LOWLIGHT_ON_PRESET)
        End Sub 'AutoLowlightOn
        Public Sub AutoLowlightOff() Implements Control.AutoLowlightOff
            LearnPreset(AUTO_LOWLIGHT_OFF_PRESET)
        End Sub 'AutoLowlightOff
        Public Sub AutoFlipOn() Implements Control.AutoFlipOn
        End Sub 'AutoFlipOn
        Public Sub AutoFlipOff() Implements Control.AutoFlipOff
        End Sub 'AutoFlipOff
        Public Sub PhotocellIROn() Implements Control.PhotocellIROn
        End Sub 'PhotocellIROn
        Public Sub PhotocellIROff() Implements Control.PhotocellIROff
        End Sub 'PhotocellIROff
        ''' <summary>
        ''' The body is sent as the literal characters of this string, not converted from hex pairs
        ''' as SendDirectCommand does; SetupForm disables the camera power radios for this unit.
        ''' </summary>
        Public Sub CameraPowerOn() Implements Control.CameraPowerOn
            Data = "r8101040002FF"
            Send(Data)
        End Sub 'CameraPowerOnOff
        Public Sub CameraPowerOff() Implements Control.CameraPowerOff
            Data = "r8101040003FF"
            Send(Data)
        End Sub 'CameraPowerOnOff
        Public Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub 'AutoIROn
        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub 'AutoIROff

        ''' <summary>
        ''' Reads six values one request at a time, "Z" with index 0 to 5, waiting up to 500 ms for
        ''' a 7-byte reply each time, so a silent unit holds the caller for about 3 seconds. A
        ''' request that times out leaves its label unchanged and the loop moves on.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim TempHumidBytes As Integer
            For TempHumidBytes = 0 To 5
                Data = "Z" + Chr(TempHumidBytes)
                Send(Data)
                If WaitForResponse(500, 7) Then
                    'The requested value is in bytes 3 and 4
                    'Temperatures: divide by ten and subtract 40 to get temp in °C
                    'Humidity: divide by ten to get value in % RH
                    Dim VCL_400_Byte As Integer
                    ' Example: bytes 3 and 4 of 2 and 158 give 2 * 256 + 158 = 670; as a
                    ' temperature that is 670 / 10 - 40 = 27.0, and as a humidity it would be
                    ' 67.0.
                    VCL_400_Byte = Asc(Mid(Response, 3, 1)) * 256 + Asc(Mid(Response, 4, 1))
                    Select Case TempHumidBytes
                        Case 0
                            TemperatureTimers.CurrentTempLabel.Text = Format(VCL_400_Byte / 10 - 40, "0.0")
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Format(VCL_400_Byte / 10 - 40, "0.0")
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Format(VCL_400_Byte / 10 - 40, "0.0")
                        Case 3
                            TemperatureTimers.CurrentHumidityLabel.Text = Format(VCL_400_Byte / 10, "0.0")
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = Format(VCL_400_Byte / 10, "0.0")
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = Format(VCL_400_Byte / 10, "0.0")
                    End Select
                End If
            Next TempHumidBytes
        End Sub 'GetTempHumidity

        ''' <summary>
        ''' Requests counters 7 to 13 with the same "Z" frame as GetTempHumidity; each reply holds a
        ''' day count in bytes 3 and 4 and hours, minutes and seconds in bytes 5 to 7. Seven
        ''' requests at 500 ms each hold the caller for up to 3.5 seconds when the unit is silent.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim Hours As Integer
            Dim Minutes As Integer
            Dim Seconds As Integer

            Dim VCL_400_Byte As Integer
            Dim ByteCount As Integer
            For ByteCount = 7 To 13
                Data = "Z" + Chr(ByteCount)
                Send(Data)
                If WaitForResponse(500, 7) Then
                    VCL_400_Byte = Asc(Mid(Response, 3, 1)) * 256 + Asc(Mid(Response, 4, 1))
                    Hours = Asc(Mid(Response, 5, 1))
                    Minutes = Asc(Mid(Response, 6, 1))
                    Seconds = Asc(Mid(Response, 7, 1))
                    Select Case ByteCount
                        Case 7
                            ' Days are split with integer division and remainder: 23 days shows as
                            ' "03" weeks and "02" days, since the "0#" format pads to two digits.
                            TemperatureTimers.SinceBuiltW.Text = Format(VCL_400_Byte \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(VCL_400_Byte Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Hours, "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Minutes, "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Seconds, "0#")
                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(VCL_400_Byte \ 7, "0#")
                            TemperatureTimers.OnTourD.Text = Format(VCL_400_Byte Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(Hours, "0#")
                            TemperatureTimers.OnTourM.Text = Format(Minutes, "0#")
                            TemperatureTimers.OnTourS.Text = Format(Seconds, "0#")
                        Case 9
                            TemperatureTimers.PanningW.Text = Format(VCL_400_Byte \ 7, "0#")
                            TemperatureTimers.PanningD.Text = Format(VCL_400_Byte Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(Hours, "0#")
                            TemperatureTimers.PanningM.Text = Format(Minutes, "0#")
                            TemperatureTimers.PanningS.Text = Format(Seconds, "0#")
                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(VCL_400_Byte \ 7, "0#")
                            TemperatureTimers.TiltingD.Text = Format(VCL_400_Byte Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(Hours, "0#")
                            TemperatureTimers.TiltingM.Text = Format(Minutes, "0#")
                            TemperatureTimers.TiltingS.Text = Format(Seconds, "0#")
                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(VCL_400_Byte \ 7, "0#")
                            TemperatureTimers.StationaryD.Text = Format(VCL_400_Byte Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(Hours, "0#")
                            TemperatureTimers.StationaryM.Text = Format(Minutes, "0#")
                            TemperatureTimers.StationaryS.Text = Format(Seconds, "0#")
                        Case 12
                            TemperatureTimers.WipingW.Text = Format(VCL_400_Byte \ 7, "0#")
                            TemperatureTimers.WipingD.Text = Format(VCL_400_Byte Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(Hours, "0#")
                            TemperatureTimers.WipingM.Text = Format(Minutes, "0#")
                            TemperatureTimers.WipingS.Text = Format(Seconds, "0#")
                        Case 13
                            TemperatureTimers.IRW.Text = Format(VCL_400_Byte \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(VCL_400_Byte Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(Hours, "0#")
                            TemperatureTimers.IRM.Text = Format(Minutes, "0#")
                            TemperatureTimers.IRS.Text = Format(Seconds, "0#")
                    End Select
                End If
            Next ByteCount
        End Sub 'GetTimers

        ''' <summary>
        ''' Index 6 sits between the sensor indices 0 to 5 read by GetTempHumidity and the timer
        ''' indices 7 to 13 read by GetTimers; no reply is awaited.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = "Z" + Chr(6)
            Send(Data)
        End Sub 'ClearStatistics

        ''' <summary>
        ''' Builds "[00" followed by the hex code of each digit character, so serial "12" sends
        ''' "[003132". A single non-digit shows an error and sends nothing; an empty serial sends
        ''' "[00" alone.
        ''' </summary>
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
            Dim SerialDigits As Byte
            Data = "[00"
            For SerialDigits = 1 To Len(Serial)
                If Mid(Serial, SerialDigits, 1) Like "[0-9]" Then
                    Data = Data + Hex(Asc(Mid(Serial, SerialDigits, 1)))
                Else
                    MsgBox("Invalid Serial Number", vbOKOnly, "Error")
                    Exit Sub
                End If
            Next SerialDigits
            Send(Data)
        End Sub 'SetSerialNumber

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub 'GetSerialNumber

        ''' <summary>
        ''' Alarm numbers map onto presets from 50: alarm 1 learns preset 50 and alarm 8 learns 57.
        ''' SetupForm enables MultiAlarmPos1 to 8 and disables 9 to 12.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub 'LearnMultiAlarmPos

        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

        End Sub 'SetupIntShutter

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

        End Sub 'SetupIntGain
#End Region 'Camera Commands

#Region " Preset Commands "
        ''' <summary>
        ''' Wash position, alarm position and the end stop search use LearnPreset with 62, 63 and
        ''' 66; the first two are the top two numbers of the 1 to 63 range.
        ''' </summary>
        Public Sub LearnWashPos() Implements Control.LearnWashPos
            LearnPreset(WASHWIPE_PRESET)
        End Sub 'LearnWashPos

        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub 'LearnAlarmPos

        Public Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)
        End Sub 'FindEndStops

#End Region 'Preset Commands

#Region " Miscellaneous Commands "
        'Initialisation
        Public Sub ShowBootMessage() Implements Control.ShowBootMessage
        End Sub 'ShowBootMessage
        'Alarm Setup
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            ' RelayData goes out as one raw character, its byte value, not as hex text.
            Data = "v" + Chr(RelayData)
            Send(Data)
        End Sub 'SetAlarmRelays
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow

        End Sub   'RecalibrateNow
        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
            ' Period is sent before Inactivity, the reverse of the parameter order.
            Data = "x" + Chr(Period) + Chr(Inactivity)
            Send(Data)
        End Sub 'SetLensRecal

        'Preset soft stop
        Public Sub SSTopLeft() Implements Control.SSTopLeft
            ' Soft limits and non-dwell zones are each set by learning two corner presets: 120 and
            ' 121 for soft limits, 122 and 123 for non-dwell.
            LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
        End Sub 'SSTopLeft
        Public Sub SSBottomRight() Implements Control.SSBottomRight
            LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
        End Sub 'SSBottomRight
        'Preset non dwell
        Public Sub NDZTopLeft() Implements Control.NDZTopLeft
            LearnPreset(NONDWELL_TOP_LEFT_PRESET)
        End Sub 'NDZTopLeft
        Public Sub NDZBottomRight() Implements Control.NDZBottomRight
            LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET)
        End Sub 'NDZBottomRight
#Region " Privacy Mask Commands "
        'Privacy Mask.....This is available in all latest software
        Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
            ' Privacy commands use LearnPreset with numbers from 81 to 95; masks on and off map to
            ' PRIVACY_REPLACE_ALL, 92, and PRIVACY_UNCOVER_ALL, 93.
            LearnPreset(PRIVACY_REPLACE_ALL)
        End Sub 'PrivacyMasksOn()
        Public Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff
            LearnPreset(PRIVACY_UNCOVER_ALL)
        End Sub 'PrivacyMasksOff()
        Public Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn
            LearnPreset(PRIVACY_SHOW_CURSOR)
        End Sub 'PrivacyCrosshairOn()
        Public Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff
            LearnPreset(PRIVACY_HIDE_CURSOR)
        End Sub 'PrivacyCrosshairOff()
        Public Sub PrivacyMaskWholeScreen() Implements Control.PrivacyMaskWholeScreen
            LearnPreset(PRIVACY_SET_WHOLE)
        End Sub 'PrivacyMaskWholeScreen()
        Public Sub PrivacyClearWholeScreen() Implements Control.PrivacyClearWholeScreen
            LearnPreset(PRIVACY_CLEAR_WHOLE)
        End Sub 'PrivacyClearWholeScreen()
        Public Sub PrivacySetCrosshair() Implements Control.PrivacySetCrosshair
            LearnPreset(PRIVACY_SET_CURSOR)
        End Sub 'PrivacySetCrosshair()
        Public Sub PrivacySetMaskType() Implements Control.PrivacySetMaskType
            LearnPreset(PRIVACY_SET_STYLE)
        End Sub 'PrivacySetMaskType()
        Public Sub PrivacySetMaskPixel() Implements Control.PrivacySetMaskPixel
            LearnPreset(PRIVACY_SET_CENTRAL)
        End Sub 'PrivacySetMaskPixel()
        Public Sub PrivacyClearMaskPixel() Implements Control.PrivacyClearMaskPixel
            LearnPreset(PRIVACY_CLEAR_CENTRAL)
        End Sub 'PrivacyClearMaskPixel()
        Public Sub PrivacyShowMaskStyle() Implements Control.PrivacyShowMaskStyle
            LearnPreset(PRIVACY_SHOW_STYLE)
        End Sub 'PrivacyShowMaskStyle()
        Public Sub PrivacyHideMaskStyle() Implements Control.PrivacyHideMaskStyle
            LearnPreset(PRIVACY_HIDE_STYLE)
        End Sub 'PrivacyHideMaskStyle()
        Public Sub PrivacySave() Implements Control.PrivacySave
            LearnPreset(PRIVACY_SAVE_PARAMETER)
        End Sub 'PrivacySave()
        Public Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults
            LearnPreset(PRIVACY_INIT_PARAMETER)
        End Sub 'PrivacyLoadfactoryDefaults()
        ''' <summary>
        ''' Sends "g" and two raw bytes; the PrivacyConfiguration methods below call it with values
        ''' parsed from hex text.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            'Command
            Data = "g" + Chr(Byte1) + Chr(Byte2)
            Send(Data)
        End Sub 'PrivacyCommand()
#End Region 'Privacy Mask Commands
#Region " Caption Commands "
        ''' <summary>
        ''' Builds one "y" frame of hex text: caption type, a row-and-column location, a colour code
        ''' and at least 21 two-character glyph codes. Location and colour come from the
        ''' SettingsCaptions radios at call time; SetupForm disables those controls for this unit.
        ''' </summary>
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
            Dim MessageType As String
            Dim LocationCentreLeft As String
            Dim ByteData As String
            'MessageType..Cam=00,Tilt=01,Pan=02,Zoom=03,Iris=04,Focus=05
            MessageType = CharToHex(CaptionType)
            'LocationCentreLeft...Code is 12-(strlen(message)÷2), so it stays in centre of screen
            LocationCentreLeft = CharToHex(12 - Len(Caption) / 2)
            'LocationTopRight...Code is 24-strlen(message)
            Dim LocationTopRight As String = CharToHex(24 - Len(Caption))
            'Get the top left position
            Dim CaptionLocation As String = "0000"
            ' Top left and white apply when no radio in a group is checked; if several were
            ' checked, the last test below wins.
            Dim CaptionColour As String = "00"
            If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Then
                CaptionLocation = "0000"
            End If
            'Top-middle......00+centrex
            If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Then
                ' A location is a row code of 00, 05 or 0A followed by a column: a 4-character
                ' caption gives a centre column of 12 - 2 = 10 and a right column of 24 - 4 = 20.
                CaptionLocation = "00" & LocationCentreLeft
            End If
            'Top-right......00+locationtopright
            If SettingsCaptions.CaptionLocationTopRightRadio.Checked Then
                CaptionLocation = "00" & LocationTopRight
            End If

            'CentreLeft......05+00
            If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Then
                CaptionLocation = "0500"
            End If
            'CentreMiddle......05+CentreX
            If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Then
                CaptionLocation = "05" & LocationCentreLeft
            End If
            'CentreRight......05+locationtopright
            If SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then
                CaptionLocation = "05" & LocationTopRight
            End If
            'BottomLeft......0A+00
            If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then
                CaptionLocation = "0A00"
            End If
            'BottomMiddle......0A+CentreX
            If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then
                CaptionLocation = "0A" & LocationCentreLeft
            End If
            'BottomRight......0A+locationtopright
            If SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then
                CaptionLocation = "0A" & LocationTopRight
            End If
            'Colour
            If SettingsCaptions.CaptionColourWhiteRadio.Checked Then
                ' Colour codes run from 00 for white to 06 for blue.
                CaptionColour = "00"
            End If
            If SettingsCaptions.CaptionColourYellowRadio.Checked Then
                CaptionColour = "01"
            End If
            If SettingsCaptions.CaptionColourPurpleRadio.Checked Then
                CaptionColour = "02"
            End If
            If SettingsCaptions.CaptionColourRedRadio.Checked Then
                CaptionColour = "03"
            End If
            If SettingsCaptions.CaptionColourCyanRadio.Checked Then
                CaptionColour = "04"
            End If
            If SettingsCaptions.CaptionColourGreenRadio.Checked Then
                CaptionColour = "05"
            End If
            If SettingsCaptions.CaptionColourBlueRadio.Checked Then
                CaptionColour = "06"
            End If
            Dim CharPos As Byte
            'Byte1+byte 2
            Dim ByteString As String
            ByteString = "00"
            For CharPos = 1 To Len(Caption)
                ' Glyph codes: A to Z map to 0 to 25 ("A" is 65 - 65), 1 to 9 map to 30 to 38 ("1"
                ' is 49 - 19), and "0" is hex 27, which is 39, one past 9. Characters with no case
                ' of their own fall to Case Else and get the space code 1B.
                If Mid(Caption, CharPos, 1) Like "[A-Z]" Then
                    ByteString = CharToHex(Asc(Mid(Caption, CharPos, 1)) - 65)
                ElseIf Mid(Caption, CharPos, 1) Like "[1-9]" Then
                    ByteString = CharToHex(Asc(Mid(Caption, CharPos, 1)) - 19)
                Else
                    Select Case Mid(Caption, CharPos, 1)
                        Case "0"
                            ByteString = "27"
                        Case " "
                            ByteString = "1B"
                        Case "-"
                            ByteString = "4F"
                        Case "/"
                            ByteString = "4E"
                        Case "."
                            ByteString = "4C"
                        Case ","
                            ByteString = "4D"
                        Case ":"
                            ByteString = "4A"
                        Case "'"
                            ByteString = "4B"
                        Case "?"
                            ByteString = "1C"
                        Case "!"
                            ByteString = "1D"
                        Case "&"
                            ByteString = "1A"
                        Case Else
                            ByteString = "1B"
                    End Select
                End If
                ' Each character adds exactly two hex characters, which the padding loop relies on
                ' when it halves Len(ByteData).
                ByteData = ByteData + ByteString
            Next CharPos
            'Now pad the end of the string with spaces
            For CharPos = Len(ByteData) \ 2 To 20
                ByteData = ByteData + "1B"
            Next CharPos
            ' The MessageType used here is the local caption type, not the parser field of the
            ' same name, which this method leaves untouched.
            Data = "y" + MessageType + CaptionLocation + CaptionColour + ByteData
            Send(Data)
        End Sub 'SetCaption
        Public Sub ToggleCaptions() Implements Control.ToggleCaptions
            ' Caption toggles are sent as literal text after "q".
            Data = "q20"
            Send(Data)
        End Sub 'ToggleCaptions
        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
            Data = "q04"
            Send(Data)
        End Sub 'ToggleCaptionMode
        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
            ' The leading "B" is the letter GotoPreset also uses, but here it is followed by three
            ' CharToHex texts rather than one raw character.
            Data = "B" + CharToHex(SectorNo)
            Data = Data + CharToHex(SectorStart)
            Data = Data + CharToHex(SectorEnd)
            Send(Data)
        End Sub 'SetSectorInformation
#End Region 'Caption Commands
        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            ' Sent as literal text like CameraPowerOn; SetupForm disables the on-screen data
            ' checkbox for this unit.
            Data = "r8101041502FF"
            Send(Data)
        End Sub 'OnScreenDataOnOff
        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            Data = "r8101041503FF"
            Send(Data)
        End Sub 'OnScreenDataOnOff

#End Region 'Miscellaneous Commands

#Region " Setup System Commands "

#End Region 'Setup System Commands

#Region " PC Only Commands "

        Public Sub DisplayMenu() Implements Control.DisplayMenu
            'not applicable to vcl 400
        End Sub 'DisplayMenu

        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis

        End Sub 'SelfDiagnosis

        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            'not applicable to vcl 400
        End Sub 'TestMicComms

        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms

        End Sub 'TestCamComms

        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms

        End Sub 'TestAlarmComms

        Public Sub CancelCommsTest() Implements Control.CancelCommsTest

        End Sub 'CancelCommsTest

        Public Sub DetectMics() Implements Control.DetectMics
            'not used by this mic
        End Sub 'DetectMics

        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
            'not used by this mic

        End Sub 'EnableMatrixAlarm

        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

        End Sub 'DisableMatrixAlarm

        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

        End Sub 'WatchMatrixChannel

        ''' <summary>
        ''' Starts a preset tour with a bare "T"; TourNumber is not sent, and SetupForm disables the
        ''' preset tour number box.
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

            Data = "T"

            Send(Data)
        End Sub 'StartPresetTour

        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

            ' The pattern tour number goes out as one raw character after "^", the same letter
            ' SetAutoHomeTour uses as its target.
            Data = "^" + Chr(TourNumber)

            Send(Data)
        End Sub 'StartPatternTour

        ''' <summary>
        ''' Sends the tour in groups of eight presets, one "R" frame per group carrying dwell and
        ''' group number as hex text. Example: MaxPresetNo 10 gives groups 0 and 1, listing presets
        ''' 1 to 8 and then 9, 10 and six zeros; 16 gives groups 0 to 2, the last all zeros. The
        ''' parameter hides the class constant of the same name, and TourNumber is not sent.
        ''' </summary>
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
            Dim LoopCount As Byte
            Dim GroupCount As Byte
            Dim PresetNo As Byte
            For GroupCount = 0 To MaxPresetNo \ 8
                Data = "R" + "00" + CharToHex(Dwell) + CharToHex(GroupCount)
                For LoopCount = 1 To 8
                    PresetNo = LoopCount + (GroupCount * 8)
                    ' Slots past the last preset are filled with 0, so every frame holds exactly
                    ' eight entries.
                    If PresetNo > MaxPresetNo Then PresetNo = 0
                    Data = Data + CharToHex(PresetNo)
                Next LoopCount
                Send(Data)
            Next GroupCount
        End Sub 'ProgramPresetTour

        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            ' Recording starts with the tour number as one raw character.
            Data = "P" + Chr(TourNumber)
            Send(Data)
        End Sub 'StartRecordPattern

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            ' Ends recording with a bare "p"; TourNumber is not sent.
            Data = "p"
            Send(Data)
        End Sub 'StopRecordPattern

        ''' <summary>
        ''' Sends preset, speed and dwell as raw characters. Speed is sent as given, not through
        ''' ScaleSpeed, and dwell is halved with integer division, so 7 seconds becomes 3.
        ''' TourNumber is not sent.
        ''' </summary>
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            'dwell is sent in units of 2 seconds so divide by two
            Data = "t" + Chr(PresetNumber) + Chr(Speed) + Chr(Dwell \ 2)
            Send(Data)
        End Sub 'InsertPatternPoint

        ''' <summary>
        ''' Changes the address with two learns of preset 126 followed by a learn of the new
        ''' address, 100 ms apart plus each LearnPreset's own 50 ms. All three frames go to the
        ''' address in Camset.CurrentAddress, which this method does not change, so that box must be
        ''' updated before later commands reach the new address. Returns False only when the zero
        ''' prompt is cancelled.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            ChangeAddress = False
            If NewAddress = 0 Then
                Dim Reply As MsgBoxResult
                ' Zero is allowed after confirmation; it goes out as Chr(0) in the final learn.
                Reply = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Reply = MsgBoxResult.Cancel Then Exit Function
            End If
            ' 128 is the highest address accepted, the highest that Send can put in its address
            ' byte. Anything above it becomes 1, and the settings box is updated to match. Negative
            ' values are not checked.
            If NewAddress > 128 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", vbOKOnly, "Info")
            End If
            LearnPreset(126)
            Camset.Delay(100)
            LearnPreset(126)
            Camset.Delay(100)
            LearnPreset(NewAddress)
            ChangeAddress = True
        End Function 'ChangeAddress

        Public Sub ResetMic() Implements Control.ResetMic
            Data = "k"
            Send(Data)
        End Sub 'ResetMic

        ''' <summary>
        ''' Sends the literal three characters "W80"; SetupForm disables
        ''' DefaultLoader.LoadFactoryDefaults for this unit.
        ''' </summary>
        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
            'Reboot Mic With defaults
            Data = "W80"
            Send(Data)
        End Sub 'LoadFacrtoryDefaults

        ''' <summary>
        ''' Only "1200" and "9600" send anything, as presets 106 and 105; any other rate string is
        ''' ignored, and Protocol is not used. The host port is not changed here; SetupForm opens it
        ''' at 9600.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            If BaudRate = "1200" Then
                LearnPreset(SET_1200_BAUD_PRESET)
            End If
            If BaudRate = "9600" Then
                LearnPreset(SET_9600_BAUD_PRESET)
            End If
        End Sub 'SetMicComms

        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        End Sub 'DownloadEEPROM

        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

        End Sub 'UploadEEPROM

#Region " Thermal Settings "

        ''' <summary>
        ''' Most thermal bodies are "+" followed by six literal characters, and PerformFFC has two;
        ''' they are told apart from StopMic's one-character "+" frame by length. SetupForm disables
        ''' all thermal controls for this unit.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
            Data = "+790000"
            Send(Data)
        End Sub

        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
            Data = "+790001"
            Send(Data)
        End Sub

        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
            Data = "+0A0000"
            Send(Data)
        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain
            Data = "+0A0001"
            Send(Data)
        End Sub

        Public Sub ThermalHighGain() Implements Control.ThermalHighGain
            Data = "+0A0002"
            Send(Data)
        End Sub

        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
            Data = "+110003"
            Send(Data)
        End Sub

        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
            Data = "+110000"
            Send(Data)
        End Sub

        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
            Data = "+0B0001"
            Send(Data)
        End Sub

        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            Data = "+0B0000"
            Send(Data)
        End Sub

        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
            Data = "+130000"
            Send(Data)
        End Sub

        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
            Data = "+130005"
            Send(Data)
        End Sub

        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
            Data = "+130001"
            Send(Data)
        End Sub

        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
            Data = "+130002"
            Send(Data)
        End Sub

        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
            Data = "+130003"
            Send(Data)
        End Sub

        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
            Data = "+130006"
            Send(Data)
        End Sub

        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
            Data = "+100000"
            Send(Data)
        End Sub

        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
            Data = "+100001"
            Send(Data)
        End Sub

        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
            Data = "+100002"
            Send(Data)
        End Sub

        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
            Data = "+100005"
            Send(Data)
        End Sub

        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
            Data = "+100006"
            Send(Data)
        End Sub

        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
            Data = "+100008"
            Send(Data)
        End Sub

        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
            Data = "+100009"
            Send(Data)
        End Sub

        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
            Data = "+10000A"
            Send(Data)
        End Sub

        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
            Data = "+100007"
            Send(Data)
        End Sub

        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
            Data = "+100004"
            Send(Data)
        End Sub

        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
            Data = "+100003"
            Send(Data)
        End Sub

        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
            ' Contrast is appended as CharToHex text after "+1400", while brightness and FFC
            ' period use IntToHex after a two-character code.
            Data = "+1400" + CharToHex(Contrast)
            Send(Data)
        End Sub

        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
            Data = "+15" + IntToHex(Brightness)
            Send(Data)
        End Sub

        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
            Data = "+0C"
            Send(Data)
        End Sub

        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            Data = "+0D" + IntToHex(FFCPeriod)
            Send(Data)
        End Sub

#End Region

        ''' <summary>
        ''' Turns typed hex into raw bytes: digits and the letters A to F collect into a pair, and
        ''' any other character ends the pair, which must then hold exactly two digits. "80 55 01"
        ''' sends Chr(&amp;H80), Chr(&amp;H55) and Chr(&amp;H01) after the address byte that Send
        ''' adds. A single digit, a double space, a trailing space or an empty command shows an
        ''' error and sends nothing.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim CharNo As Integer
            Dim Command2 As String = Nothing
            Data = Nothing
            'scan the command passed to us
            'if the character is a number, hex digit then add it to the string
            'if it is a space, then convert the hex digit to a byte and add it to the sendstring
            For CharNo = 1 To Len(Command)
                ' IsNumeric on one character accepts the digits, and Like "[A-F]" adds the hex
                ' letters.
                If IsNumeric(Mid(Command, CharNo, 1)) Or Mid(Command, CharNo, 1) Like "[A-F]" Then
                    Command2 = Command2 + Mid(Command, CharNo, 1)
                Else
                    If Len(Command2) = 2 Then
                        ' Val with an "&H" prefix reads the pair as hex, so "80" gives 128.
                        Data = Data + Chr(Val("&H" + Command2))
                        Command2 = Nothing
                    Else
                        MsgBox("Incorrectly Formated Command", vbOKOnly, "Info")
                        Exit Sub
                    End If
                End If
            Next CharNo
            'deal with last hex digits
            If Len(Command2) = 2 Then
                Data = Data + Chr(Val("&H" + Command2))
                Command2 = Nothing
            Else
                MsgBox("Incorrectly Formated Command", vbOKOnly, "Info")
                Exit Sub
            End If
            Send(Data)
        End Sub 'SendDirectCommand

        ''' <summary>
        ''' Switches the program to this unit: opens the port at 9600 baud, no parity, 8 data bits
        ''' and 2 stop bits, resets the reply parser, then enables or disables controls on the
        ''' shared forms. List change events are held off for the whole run so that refilling the
        ''' baud list does not fire their handlers.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            'prevent the listboxes from generating selected index events
            Camset.EnableListChanges = False
            'Baud rate 9600,Parity None,Databits 8,Stopbits 2
            Camset.SetupCommPort(9600, Parity.None, 8, 2)
            ' Starting idle means a reply that was still being collected cannot swallow the first
            ' new bytes.
            MessageType = MessageTypeNothing
            'Display appropriate form layout and controls for mic
            Camset.ConfigureMicCommsButton.Enabled = True
            ' Soft stop and non-dwell buttons are enabled; each corner is a separate LearnPreset
            ' call, 120 to 123.
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            SettingsControl.ClearNonDwellButton.Enabled = True
            SettingsControl.NDZBottomRightButton.Enabled = True
            SettingsControl.NDZTopLeftButton.Enabled = True
            ' The preset tour number box is disabled; StartPresetTour does not send a tour number.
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
            ' Wiring is fixed: four-wire is checked and all three options are disabled, so the
            ' user cannot change them.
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
            ' The baud list offers only the two rates SetMicComms acts on, with 9600 selected to
            ' match the port opened above.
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
            'Camera Set up
            SettingsControl.PanReverseOffRadio.Enabled = False
            SettingsControl.PanReverseOnRadio.Enabled = True
            ' Relabelled "Toggle" with its Off partner hidden; see PanReverseOn.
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
            'Multi Alarm Positions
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
            'Alarm Setup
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
            ' Pattern homing and the seconds box are disabled; the auto-home frames built below
            ' carry whole minutes only.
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
            SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
            SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True
            ' Motor test controls are enabled for PotTest; the 6E control card radio enabled here
            ' selects the PSU scaling PotTest applies.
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

            ' The rotation analyser starts in automatic mode for this unit.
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
            ' Privacy 4 controls are disabled; the Privacy4 members of this class send nothing.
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

            ' Communications test controls are disabled; the comms test methods of this class send
            ' nothing.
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
            ' These timer and sensor labels are the ones GetTimers and GetTempHumidity fill.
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

            ' Brushed motor parameter controls are enabled; BrushedMotorParameter sends each
            ' setting as "y" with two raw bytes.
            BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
            BrushedMotorParams.BrushedParamsSetButton.Enabled = True
            BrushedMotorParams.BrushedParamsValueText.Enabled = True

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
            'Allow listboxes to generate selected index events
            Camset.EnableListChanges = True
        End Sub 'SetupForm

        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub

        ''' <summary>
        ''' If the text is not a number, the message is shown and no frame is sent. The third byte
        ''' here is 1, where SetAutoHomeTime sends 0.
        ''' </summary>
        Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
            Dim Minutes As Integer
            If IsNumeric(SettingsControl.HomeMinutesText.Text) And Len(SettingsControl.HomeMinutesText.Text) > 0 Then
                Minutes = Val(SettingsControl.HomeMinutesText.Text)
            Else
                MsgBox("Minutes value not valid", vbOKOnly, "Info")
                Exit Sub
            End If
            ' The minutes go out as one raw character, so 255 is the largest accepted; 256 or more
            ' shows a message and sends nothing.
            If Minutes > 255 Then
                MsgBox("This home time is too large, please enter a value up to 255 minutes.", vbOKOnly, "Info")
            Else
                ' The body is "f", the target letter "B", a flag byte and the minutes, so 30
                ' minutes sends "fB", Chr(1), Chr(30).
                Data = "f" + ("B") + Chr(1) + Chr(Minutes)
                Send(Data)
            End If
        End Sub 'SetAutoHomePreset

        ''' <summary>
        ''' Same as SetAutoHomePreset but with "^" as the target; the minutes are read from
        ''' HomeMinutesText, not passed in.
        ''' </summary>
        Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
            Dim Minutes As Integer
            If IsNumeric(SettingsControl.HomeMinutesText.Text) And Len(SettingsControl.HomeMinutesText.Text) > 0 Then
                Minutes = Val(SettingsControl.HomeMinutesText.Text)
            Else
                MsgBox("Minutes value not valid", vbOKOnly, "Info")
                Exit Sub
            End If
            If Minutes > 255 Then
                MsgBox("This home time is too large, please enter a value up to 255 minutes.", vbOKOnly, "Info")
            Else
                Data = "f" + ("^") + Chr(1) + Chr(Minutes)
                Send(Data)
            End If
        End Sub 'SetAutoHomeTour

        Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
            'Not available on VCL MIC 400
        End Sub 'SetAutoHomePattern

        ''' <summary>
        ''' Zeros in all three positions turn auto-home off; SetAutoHomeTime sends the identical
        ''' frame when the Off radio is checked.
        ''' </summary>
        Public Sub AutoHomeOff() Implements Control.AutoHomeOff
            Data = "f" + Chr(0) + Chr(0) + Chr(0)
            Send(Data)
        End Sub 'AutoHomeOff

        ''' <summary>
        ''' Converts seconds to whole minutes with integer division, dropping the remainder: 90
        ''' seconds sends 1 minute and 15359 seconds sends 255, while 15360 gives 256 and is
        ''' refused. The target comes from the radios; if none of the three is checked, nothing is
        ''' sent.
        ''' </summary>
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
            'Convert time to minutes for Long Range Units
            If (Seconds \ 60) <= 255 Then
                If SettingsControl.AutoHomeOffRadio.Checked Then
                    'f\0\0\0
                    Data = "f" + Chr(0) + Chr(0) + Chr(0)
                    Send(Data)
                Else
                    If SettingsControl.HomeToPresetRadio.Checked Then
                        'fB\0mm
                        Data = "f" + "B" + Chr(0) + Chr(Seconds \ 60)
                        Send(Data)
                    End If
                    If SettingsControl.HomeToTourRadio.Checked Then
                        'f^\0mm
                        Data = "f" + "^" + Chr(0) + Chr(Seconds \ 60)
                        Send(Data)
                    End If
                End If
            Else
                MsgBox("This home time is too large, please enter a value up to 255 minutes.", vbOKOnly, "Info")
            End If
        End Sub 'SetAutoHomeTime

        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
        End Sub 'ReMapAux

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

        End Sub 'SendSonySetCommand

        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            ReadSonySetCommand = Nothing
        End Function 'ReadSonySetCommand

        Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset

        End Sub 'CallSonySetPreset

#Region " Panasonic Menu Sub Routines "

        Public Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff

        End Sub 'PanasonicMenuOnOff

        Public Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter

        End Sub 'PanasonicMenuEnter

        Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp

        End Sub 'PanasonicMenuPosUp

        Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown

        End Sub 'PanasonicMenuPosDown

        Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp

        End Sub 'PanasonicMenuValUp

        Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown

        End Sub 'PanasonicMenuValDown

#End Region 'Panasonic Menu Subroutines

#Region " Privacy 4 Commands"

        Public Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount
            Privacy4GetZoneCount = 0
        End Function

        Public Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
        End Function

        Public Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
        End Sub

        Public Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand
            'Not used in VCL 400
        End Sub

        Public Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand
            'Not used in VCL 400
        End Sub

        Public Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks
            'Not used in VCL 400
        End Sub

#End Region 'Privacy 4 Commands

#Region " Settings Data "

        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            ' IR illumination uses presets 99 and 100, separate from the auto IR presets 107 and
            ' 108.
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub 'IRIlluminationOn

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub 'IRIlluminationOff

        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            ' Each configuration sends two privacy commands; Val of "&H50" is 80, so the first
            ' frame here is "g", Chr(80), Chr(1).
            PrivacyCommand(Val("&H" & "50"), Val("&H" & "01"))
            PrivacyCommand(Val("&H" & "08"), Val("&H" & "07"))
        End Sub 'PrivacyConfigureUpright

        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            PrivacyCommand(Val("&H" & "50"), Val("&H" & "03"))
            PrivacyCommand(Val("&H" & "08"), Val("&H" & "07"))
        End Sub 'PrivacyConfigureCanted

        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
            PrivacyCommand(Val("&H" & "50"), Val("&H" & "02"))
            PrivacyCommand(Val("&H" & "08"), Val("&H" & "06"))
        End Sub 'PrivacyConfigureInverted

        ''' <summary>
        ''' Sends the same two commands as PrivacyConfigurationCanted.
        ''' </summary>
        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
            PrivacyCommand(Val("&H" & "50"), Val("&H" & "03"))
            PrivacyCommand(Val("&H" & "08"), Val("&H" & "07"))
        End Sub 'PrivacyConfigureInvertedIR

        Public Sub EFlipOn() Implements Control.EFlipOn

        End Sub 'EFlipOn

        Public Sub EFlipOff() Implements Control.EFlipOff

        End Sub 'EFlipOff

        Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand
            'General aux command
            'not used on VCL-400
        End Sub 'AuxCommand

#End Region 'Settings Data

#Region " Additional Comands "

        ''' <summary>
        ''' Sends "y" with two raw characters; SetCaptions also starts with "y" but follows it with
        ''' hex text instead of raw bytes.
        ''' </summary>
        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
            Data = "y" + Chr(MotorParameter) + Chr(Value)
            Send(Data)
        End Sub 'BrushedMotorParameter

#End Region

#Region " Network Subs "

        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
            'Not applicable to VCL 400
        End Sub 'ChangeSite

#End Region 'Network Subs

#End Region

#End Region

#End Region 'Subs

    End Class 'VCL_MIC_400

End Module 'VCL_MIC_400_Module
