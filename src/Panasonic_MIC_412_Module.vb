' Drives a serial pan-tilt unit through the Control interface. Each command method builds an ASCII
' command body in the shared Data field and passes it to Send, which adds STX, the address from
' Camset.CurrentAddress, a length code and ETX before calling Transmit. Incoming bytes arrive one
' at a time in ReceiveData. Normally it splits them into boot text and reply messages, but while
' WaitForResponse is running it appends them raw to Response, so the waiting caller can cut fields
' out with Mid. Many settings are sent as preset numbers through LearnPreset, which picks one of
' two command forms depending on whether the number is above 64. PotTest, GetTempHumidity and
' GetTimers write decoded replies straight into form controls, and SetupForm configures the port
' and the enabled state of those forms.
Imports System.IO.Ports

Module Panasonic_MIC_412_Module
Public Class Panasonic_MIC_412
    Implements Control

    ''' <summary>
    ''' Scratch command body shared by every command builder; each method overwrites it before
    ''' calling Send. Send receives it ByVal under the same name, so the STX/address/ETX framing
    ''' never alters this field.
    ''' </summary>
    Private Data As String
    Private HexSpeed As String
    Private FocusFarBit As Boolean
    Private ZoomOn As Boolean
    Private ZoomOutBit As Boolean

    ''' <summary>
    ''' Direction flags that persist between calls and are combined by ManualControl. Up or Down
    ''' sets only the tilt pair and Left or Right only the pan pair, so a move on one axis keeps the
    ''' other axis moving until StopMic clears both.
    ''' </summary>
    Private TiltOn As Boolean
    Private TiltDown As Boolean
    Private PanOn As Boolean
    Private PanRight As Boolean
    Private CloseIris As Boolean
    Private StopIris As Boolean
    Private FocusOn As Boolean


    ''' <summary>
    ''' Shared receive buffer. While WaitForResponse runs it holds every raw byte received since the
    ''' wait began; otherwise ReceiveData builds the current framed message in it. PotTest and the
    ''' Get methods read fixed positions from it right after a successful wait.
    ''' </summary>
    Private Response As String
    ''' <summary>
    ''' Last byte seen by the framing logic in ReceiveData. It is not updated on the byte that
    ''' chooses the message type, because that path leaves with Exit Sub, so it still holds 10 when
    ''' the following byte arrives.
    ''' </summary>
    Private PreviousByte As Byte
    ''' <summary>
    ''' Holds 0, 1 or 2, the values of the MessageType constants below; ReceiveData compares mostly
    ''' against the literal numbers and uses a constant name only for the boot case.
    ''' </summary>
    Private MessageType As Byte
    ''' <summary>
    ''' Counts the bytes of the current reply, including the line feed that opened it, so the first
    ''' two bytes of a reply are counts 1 and 2.
    ''' </summary>
    Private ReceiveCount As Integer
    ''' <summary>
    ''' Reply length taken as two hex digits from the 4th and 5th bytes of a reply; a reply is
    ''' complete when ReceiveCount equals this value.
    ''' </summary>
    Private ResponseLength As Integer
    ''' <summary>
    ''' Set when a reply reaches ResponseLength and cleared at every line feed.
    ''' </summary>
    Private ResponseSaved As Boolean

    ''' <summary>
    ''' Chosen from outside through SetPotTestControl. PotTest runs the matching action once for any
    ''' non-zero value and then puts it back to 0, so later calls return to reading pot data.
    ''' </summary>
    Private PotTestControl As Integer
    '0=Read Pot Data
    '1=Goto Pan Up
    '2=Goto Pan Down
    '3=Goto Pan Left
    '4=Goto Pan Right
    '5=Stop
    '6=Learn Preset 1
    '7=Learn Preset 2
    '8=Goto Preset 1
    '9=Goto Preset 2 

    Private ReceiveCommand As Byte

    Private CommsDirection As Byte

    Private StartCommsSelection As Integer
    Private TestCancelled As Boolean


    Private XPos As Integer

    ''' <summary>
    ''' Returned by MaxPreset. Inside ProgramPresetTour a parameter of the same name hides this
    ''' constant.
    ''' </summary>
    Private Const MaxPresetNo = 42

    ''' <summary>
    ''' Framing states for ReceiveData: no message, boot text started by CR after LF, and reply
    ''' started by any other byte after LF.
    ''' </summary>
    Private Const MessageTypeNothing = 0
    Private Const MessageTypeBoot = 1
    Private Const MessageTypeReply = 2
    'Functional Constants
    Private DataResponse As Boolean

    ''' <summary>
    ''' Upper clamp for ScaleSpeed; 255 is also the largest value a byte can hold.
    ''' </summary>
    Private Const MaxSpeed = &HFF
    ''' <summary>
    ''' Preset numbers that stand for settings are sent through LearnPreset. Numbers up to 64 go out
    ''' as number + 99 in the first command form, and higher numbers go out unchanged in the second
    ''' form. For example, HOME_POSITION 1 is sent as 100 and PAN_REVERSE_ON_PRESET 192 is sent as
    ''' 192.
    ''' </summary>
    Private Const HOME_POSITION = 1
    Private Const WASHWIPE_PRESET = 48
    Private Const AUTO_ALARM_GOTO_PRESET = 49
    Private Const MULTI_ALARM_PRESET = 31
    Private Const FIND_END_STOPS = 98
    Private Const SHOW_STARTUP_MESS = 99
    Private Const PICTURE_FLIP_MIRROR_ON_PRESET = 188
    Private Const PICTURE_FLIP_MIRROR_OFF_PRESET = 189
    Private Const TILT_REVERSE_ON_PRESET = 190
    Private Const TILT_REVERSE_OFF_PRESET = 191
    Private Const PHOTOCELL_IR_ON_PRESET = 194
    Private Const PHOTOCELL_IR_OFF_PRESET = 195
    Private Const PAN_REVERSE_ON_PRESET = 192
    Private Const PAN_REVERSE_OFF_PRESET = 193
    Private Const AUTO_IR_ON_PRESET = 57
    Private Const AUTO_IR_OFF_PRESET = 56
    Private Const INTERMITANT_WIPE_ON_PRESET = 44
    Private Const INTERMITANT_WIPE_OFF_PRESET = 43

    Private Const SOFTLIMIT_TOP_LEFT_PRESET = 127
    Private Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = 128

    Private Const NONDWELL_TOP_LEFT_PRESET = 129
    Private Const NONDWELL_BOTTOM_RIGHT_PRESET = 130
    Private Const AUTOHOME_PRESET1_PRESET = 50
    Private Const AUTOHOME_SEQUENCE_PRESET = 68
    Private Const AUTOHOME_OFF_PRESET = 51
    Private Const MULTI_ALARM_ON_PRESET = 53
    Private Const MULTI_ALARM_OFF_PRESET = 52
    Private Const DIGITAL_ZOOM_DISABLE = 66
    Private Const DIGITAL_ZOOM_ENABLE = 65
    Private Const SET_TOUR1_PRESET = 87
    Private Const SET_TOUR6_PRESET = 92
    Private Const AUTOFLIP_ON_PRESET = 73
    Private Const AUTOFLIP_OFF_PRESET = 72
    Private Const WASHWIPE_ON_PRESET = 62
    Private Const WASHWIPE_OFF_PRESET = 61

    ''' <summary>
    ''' Privacy numbers run from 131 to 145. PRIVACY_SET_WHOLE shares 145 with the end value and
    ''' PRIVACY_SET_CURSOR shares 131 with the start. All of them are above 64, so LearnPreset sends
    ''' them in its second form.
    ''' </summary>
    Private Const PRIVACY_PRESET_START = 131
    Private Const PRIVACY_PRESET_END = 145
    Private Const PRIVACY_SET_WHOLE = 145
    Private Const PRIVACY_CLEAR_WHOLE = 144
    Private Const PRIVACY_UNCOVER_ALL = 143
    Private Const PRIVACY_REPLACE_ALL = 142
    Private Const PRIVACY_SHOW_STYLE = 141
    Private Const PRIVACY_HIDE_STYLE = 140
    Private Const PRIVACY_SET_STYLE = 139
    Private Const PRIVACY_SET_CENTRAL = 138
    Private Const PRIVACY_CLEAR_CENTRAL = 137
    Private Const PRIVACY_SHOW_CURSOR = 136
    Private Const PRIVACY_HIDE_CURSOR = 135
    Private Const PRIVACY_SAVE_PARAMETER = 134
    Private Const PRIVACY_LOAD_PARAMETER = 133
    Private Const PRIVACY_INIT_PARAMETER = 132
    Private Const PRIVACY_SET_CURSOR = 131     '>PRIVACY PRESET START

    Private Const AUTO_ALARM_ON_PRESET = 55
    Private Const AUTO_ALARM_OFF_PRESET = 54

    Private Const AUTO_LOWLIGHT_ON_PRESET = 47
    Private Const AUTO_LOWLIGHT_OFF_PRESET = 46

    ''' <summary>
    ''' Base number for CallSonySetPreset, which adds the requested preset number minus one before
    ''' calling GotoPreset.
    ''' </summary>
    Private Const CAMERA_COMMAND_PRESET1 = 76
    Private Const CAMERA_COMMAND_PRESET10 = 86

    Private Const CAMERA_RECALIBRATE_PRESET = 67

    Private Const RESET_PRESETS_PRESET = 69

    Private Const OSD_ON = 60
    Private Const PTZ_SCALE_ON = 59
    Private Const PTZ_SCALE_OFF = 58

    ''' <summary>
    ''' Two groups of eight single-bit masks reuse the values &amp;H1 to &amp;H80, plus one more
    ''' mask below. Because the values repeat, each mask only means something together with the
    ''' reply byte it is tested against.
    ''' </summary>
    Private Const GET_MIC_SETTINGS_AUTO_IRIS = &H1
    Private Const GET_MIC_SETTINGS_AUTO_FOCUS = &H2
    Private Const GET_MIC_SETTINGS_PTZ_SCALE = &H4
    Private Const GET_MIC_SETTINGS_PAN_REVERSE = &H8
    Private Const GET_MIC_SETTINGS_TILT_REVERSE = &H10
    Private Const GET_MIC_SETTINGS_IMAGE_FLIP = &H20
    Private Const GET_MIC_SETTINGS_WASHWIPE = &H40
    Private Const GET_MIC_SETTINGS_AUTO_ALARM = &H80
    Private Const GET_MIC_SETTINGS_MULTI_ALARM = &H1
    Private Const GET_MIC_SETTINGS_PHOTOCELL = &H2
    Private Const GET_MIC_SETTINGS_CAMERA_PWR_ON = &H4
    Private Const GET_MIC_SETTINGS_DIGITAL_ZOOM = &H8
    Private Const GET_MIC_SETTINGS_AUTOFLIP = &H10
    Private Const GET_MIC_SETTINGS_AUTO_IR = &H20
    Private Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = &H40
    Private Const GET_MIC_SETTINGS_AUTOHOME = &H80

    Private Const GET_MIC_SETTINGS_HOME_TO_PRESET = &H1

    ''' <summary>
    ''' Speed percentages last given to Up/Down and Left/Right. ManualControl scales and sends both
    ''' on every call, including for an idle axis. PotTest declares locals with the same names,
    ''' which hide these fields inside that method.
    ''' </summary>
    Private PanSpeed As Integer
    Private TiltSpeed As Integer

    ''' <summary>
    ''' Only CommsDirection is set. Every other field starts at its default: flags False, counters
    ''' 0, and PotTestControl 0, so the first PotTest call reads pot data.
    ''' </summary>
    Sub New()
        MyClass.CommsDirection = 2
    End Sub
    ''' <summary>
    ''' HOME_POSITION is 1, so this sends 100 in the first LearnPreset form, which is the same
    ''' command PotTest sends for control value 6.
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition
        LearnPreset(HOME_POSITION)
    End Sub

    Public Function GetPosition() As MICPosition Implements Control.GetPosition
        GetPosition = New MICPosition
    End Function

    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

    End Sub

    ''' <summary>
    ''' Performs one step per call, chosen by PotTestControl. Value 0 polls pot data and updates
    ''' statistics and the motor test forms; 1 to 9 perform a single move, stop or preset action and
    ''' then reset the control to 0.
    ''' </summary>
    Public Sub PotTest() Implements Control.PotTest
        Select Case PotTestControl

            Case 0
                ' Fixed read request; the reply is expected to be at least 62 bytes within 500 ms.
                Data = "0021F02:0022000"
                Call Send(Data)

                If WaitForResponse(500, 62) Then

                    ' Fields are four hex digits at fixed positions in the raw bytes
                    ' WaitForResponse gathered, counted from the first byte received after the
                    ' wait began. For example, "01F4" at positions 39–42 gives PanPos 500.
                    Dim PanPos As Integer = Val("&H" + Mid(Response, 39, 4))
                    Dim PanPWM As Integer = Val("&H" + Mid(Response, 35, 4))
                    Dim PanSpeed As Integer = Val("&H" + Mid(Response, 31, 4))
                    Dim TiltPos As Integer = Val("&H" + Mid(Response, 55, 4))
                    Dim TiltPWM As Integer = Val("&H" + Mid(Response, 51, 4))
                    Dim TiltSpeed As Integer = Val("&H" + Mid(Response, 47, 4))
                    Dim PanSpeedMult As Integer = Val("&H" + Mid(Response, 59, 4))
                    ' The field stored as PanSpeedMult is turned into a supply voltage, with the
                    ' scale chosen by the control-card radio on MotorTestSettings.
                    Dim RecVoltage As Single

                    If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
                        ' For example, a raw value of 600 gives 600 * 2 / 100 = 12.00 V.
                        RecVoltage = (PanSpeedMult * 2) / 100
                    Else
                        ' For example, a raw value of 241 gives 241 * 0.04981 = 12.004, shown as
                        ' "12.00 V".
                        RecVoltage = PanSpeedMult * 0.04981
                    End If

                    'Set Pan PWM Values
                    If PanPWM < Camset.MinPanPWM Then
                        ' Minimum and maximum PWM only ever widen here; nothing in this class
                        ' resets them, so they cover every reading since Camset last reset them.
                        Camset.MinPanPWM = PanPWM
                    End If
                    If PanPWM > Camset.MaxPanPWM Then
                        Camset.MaxPanPWM = PanPWM
                    End If

                    'Set Tilt PWM Values
                    If TiltPWM < Camset.MinTiltPWM Then
                        Camset.MinTiltPWM = TiltPWM
                    End If
                    If TiltPWM > Camset.MaxTiltPWM Then
                        Camset.MaxTiltPWM = TiltPWM
                    End If

                    ' Both counters rise once per successful read. PotTestReading becomes the x
                    ' value for PlotGraph and PWMCount the first value for the XML log. Averages
                    ' are running totals divided by the count, which is at least 1 after the
                    ' increment; for example, totals of 300 over 3 readings give 100.
                    Camset.PotTestReading += 1
                    'Set Pan & Tilt Average PWM values
                    Camset.PWMCount += 1
                    Camset.PanPWMTotal += PanPWM
                    Camset.TiltPWMTotal += TiltPWM
                    Camset.AveragePanPWM = (Camset.PanPWMTotal) / (Camset.PWMCount)
                    Camset.AverageTiltPWM = (Camset.TiltPWMTotal) / (Camset.PWMCount)

                    'Write Values to Labels
                    MotorTestMain.PanPosLabel.Text = Format(PanPos, "")
                    MotorTestMain.PanPWMLabel.Text = Format(PanPWM, "")
                    MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed, "")

                    MotorTestMain.TiltPosLabel.Text = Format(TiltPos, "")
                    MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM, "")
                    MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed, "")

                    MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM, "")
                    MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM, "")
                    MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM, "")

                    MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM, "")
                    MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM, "")
                    MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM, "")

                    ' Voltage is shown with two decimals and a " V" suffix; the other labels take
                    ' the raw integers.
                    MotorTestMain.PSULevelLabel.Text = Format(RecVoltage, "0.00") + " V"

                    ' The XML log and the graph receive the same readings and statistics; only the
                    ' first argument differs (PWMCount or PotTestReading).
                    MotorTestMain.WritePotTestToXML(Camset.PWMCount, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, RecVoltage)
                    MotorTestMain.PlotGraph(Camset.PotTestReading, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, RecVoltage)

                Else
                    ' On timeout it pauses one second and clears Response so the next poll starts
                    ' empty. Counters, minima and averages are left unchanged.
                    Camset.Delay(1000)
                    Response = ""
                End If

            ' Cases 1 to 4 move at the speed track bar's value. Because the other axis keeps its
            ' flags, this move combines with any movement already running. The 19-byte wait result
            ' is ignored and control returns to polling.
            Case 1
                Up(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                WaitForResponse(500, &H13)
                PotTestControl = 0
            Case 2
                Down(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                WaitForResponse(500, &H13)
                PotTestControl = 0
            Case 3
                Left(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                WaitForResponse(500, &H13)
                PotTestControl = 0
            Case 4
                Right(MotorTestPTZ.MotorTestSpeedTrackBar.Value)
                WaitForResponse(500, &H13)
                PotTestControl = 0
            Case 5
                ' StopMic sends its two commands without waiting, so this case waits here for up
                ' to 38 bytes.
                StopMic()
                WaitForResponse(500, &H26)
                PotTestControl = 0
            Case 6
                ' LearnPreset(1) sends 100 and already waits inside, so no extra wait is needed
                ' here.
                LearnPreset(1)
                PotTestControl = 0
            Case 7
                LearnPreset(2)
                PotTestControl = 0
            Case 8
                ' GotoPreset subtracts one, so preset 1 goes out as index 0.
                GotoPreset(1)
                PotTestControl = 0
            Case 9
                GotoPreset(2)
                PotTestControl = 0
        End Select

    End Sub

    ''' <summary>
    ''' Receives one byte at a time. While a WaitForResponse is active it only appends raw bytes.
    ''' Otherwise it splits the stream at line feeds into boot text (LF then CR) or length-prefixed
    ''' replies (LF then any other byte).
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
        Dim i As Integer
        Dim Found As Integer
        Dim AddressText As String

        Found = 0
        AddressText = ""

        ' Every byte is logged through Communications.Receive before any parsing, in both modes.
        Communications.Receive(CharToHex(Receive))
        ' Raw mode: PreviousByte, MessageType and ReceiveCount are left untouched, so framing
        ' resumes from its earlier state once the wait ends.
        If DataResponse = True Then
            Response = Response + Chr(Receive)
        Else
            ' A line feed ends whatever message was in progress, whether boot text or a reply that
            ' has not reached its length.
            If Receive = 10 Then
                If MessageType = MessageTypeBoot Then
                    ' Up to three digits are taken from the three characters right after the colon
                    ' of "ID is:", and non-digits are skipped. For example, "ID is:012" gives
                    ' "012", and "ID is: 12" skips the space and gives "12".
                    Found = InStr(Response, "ID is:")
                    'Populate the Current Address text box with the current address
                    If Found > 0 Then
                        For i = 1 To 3
                            If Mid(Response, Found + 5 + i, 1) Like "[0-9]" Then
                                AddressText = AddressText + Mid(Response, Found + 5 + i, 1)
                            End If
                        Next i
                        ' The boot text box is cleared only when an ID line is found, so other
                        ' boot lines keep adding to earlier text. Writing CurrentAddress changes
                        ' the address that Send puts on every later command.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = AddressText
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbCrLf
                End If
                ' Reset for the next message. Execution then falls through to the type check,
                ' which cannot fire yet because PreviousByte still holds the byte before this line
                ' feed; the line feed itself is stored at the end.
                Response = ""
                ResponseSaved = False
                MessageType = 0
            End If

            ' The byte after a line feed decides the type. CR (13) starts boot text with a count
            ' of 0. Any other byte starts a reply whose text already holds the line feed and this
            ' byte, with a count of 2.
            If MessageType = 0 And PreviousByte = 10 Then
                If Receive = 13 Then
                    MessageType = 1
                    ReceiveCount = 0
                Else
                    MessageType = 2
                    Response = Chr(PreviousByte) + Chr(Receive)
                    ReceiveCount = 2
                End If
                ' Leaving here skips the PreviousByte update, so a reply's third byte still sees
                ' 10 as the previous byte.
                Exit Sub
            End If

            If MessageType = 1 Then
                ' Boot text keeps only printable characters from 32 up to &H7F; other bytes are
                ' counted but dropped.
                If Receive >= 32 And Receive <= &H7F Then
                    Response = Response + Chr(Receive)
                End If
                ReceiveCount = ReceiveCount + 1
            End If

            If MessageType = 2 Then
                Response = Response + Chr(Receive)
                ReceiveCount = ReceiveCount + 1
                ' The 4th and 5th bytes are read as two hex digits. For example, "1" then "A"
                ' gives a length of 26, so the reply completes at its 26th byte counting the
                ' opening line feed.
                If ReceiveCount = 5 Then
                    ResponseLength = Val("&H" + Chr(PreviousByte) + Chr(Receive))
                End If

                ' When the reply is complete, the status label lists every byte of it through
                ' CharToHex, separated by commas.
                If ReceiveCount = ResponseLength Then
                    ResponseSaved = True
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For i = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, i, 1))) + ","
                    Next
                End If
            End If

            PreviousByte = Receive
        End If
    End Sub
    ''' <summary>
    ''' Checksum test. All characters except the last are XORed together, 128 is added, and the
    ''' result is compared with the code of the last character. For example, "AB" followed by a
    ''' final character gives 65 Xor 66 = 3, plus 128 = 131, so it passes only if that final
    ''' character's code is 131.
    ''' </summary>
    Function CheckCS(ByVal Command As String) As Boolean

        Dim i As Byte
        Dim CommandCS As Byte

        For i = 1 To Len(Command) - 1
            CommandCS = CommandCS Xor Asc(Mid(Command, i, 1))
        Next

        CommandCS = CommandCS + 128

        If CommandCS = Asc(Mid(Command, Len(Command), 1)) Then
            CheckCS = True
        Else
            CheckCS = False
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Collects raw bytes into Response until NumberOfBytes have arrived or WaitmS has passed, and
    ''' returns True only in the first case. NumberOfBytes is a Byte, so at most 255 bytes can be
    ''' requested.
    ''' </summary>
    Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean

        Dim i As Integer
        Dim MIC_Timer As Double
        ' The first wait keeps ownership of Response. Exit Function runs before any result is
        ' assigned, so the Boolean default is returned.
        If DataResponse = True Then
            Exit Function
        End If
        ' Switches ReceiveData to raw append mode for the whole wait.
        DataResponse = True
        ' Clearing here discards any partly framed message, so positions used by callers count
        ' from the first byte received after this point.
        Response = ""

        ' Timer is seconds since midnight. Adding 86400 and taking Mod 86400 keeps the elapsed
        ' time correct across midnight; for example, a start of 86399.9 and a reading of 0.2 give
        ' 0.3 seconds.
        MIC_Timer = DateAndTime.Timer
        ' Both limits are checked on every pass. WaitmS 500 allows 0.5 seconds.
        Do While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - MIC_Timer + 86400) Mod 86400) < (WaitmS / 1000)
            ' DoEvents keeps the form responsive during the wait, so other buttons can be clicked
            ' and can call back into this class before this call returns. A wait started from
            ' there returns False at once.
            Application.DoEvents()
        Loop

        ' More bytes than requested can be present if they arrived during the last pass; all of
        ' them are shown and left in Response.
        If Len(Response) >= NumberOfBytes Then
            Camset.ReceiveStatusLabel.Text = "Receive :: "
            For i = 1 To Len(Response)
                Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text + CharToHex(Asc(Mid(Response, i, 1))) + ","
            Next
            WaitForResponse = True
        Else
            WaitForResponse = False
        End If


        ' Releases raw mode. Response keeps the raw bytes, so callers must parse it before
        ' anything else starts a wait.
        DataResponse = False

    End Function

    ''' <summary>
    ''' Only stores the value; the action happens on the next PotTest call.
    ''' </summary>
    Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
        PotTestControl = Control
    End Sub

    Public Function MaxPreset() As Integer Implements Control.MaxPreset
        MaxPreset = MaxPresetNo
    End Function

    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset


        ' Preset numbers start at 1 on this side and the command carries preset − 1; for example,
        ' GotoPreset(2) sends index 1. The prefix matches the first LearnPreset form, but learning
        ' adds 99 instead of subtracting 1.
        Data = "00219F0:0022" + CharToHex(Preset - 1) + "0"
        Call Send(Data)
        ' Waits up to Camset.DefaultWait for 38 bytes; the result is not checked.
        WaitForResponse(Camset.DefaultWait, &H26)

    End Sub

    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
        ' Numbers up to 64 are sent as number + 99 in the first form, for example 2 becomes 101
        ' and AUTO_IR_ON_PRESET 57 becomes 156. Higher numbers are sent unchanged with the other
        ' prefix, for example DIGITAL_ZOOM_ENABLE 65 is sent as 65.
        If Preset <= 64 Then
            Data = "00219F0:0022" + CharToHex(Preset + 99) + "0"
        Else
            Data = "0021F00:0022" + CharToHex(Preset) + "0"
        End If
        Call Send(Data)
        ' Every setting routed through LearnPreset waits here, so the UI pauses for up to
        ' Camset.DefaultWait on each call.
        WaitForResponse(Camset.DefaultWait, &H26)
    End Sub

    ''' <summary>
    ''' Builds one movement command from the persistent direction flags and both speeds: "D8", one
    ''' direction character, then pan speed and tilt speed through CharToHex.
    ''' </summary>
    Public Sub ManualControl()
        Dim Value As Integer
        Value = 0

        Data = Hex(&HD8)
        ' Direction characters: no movement "1", up "A", down "E", left "8", right "C", right+up
        ' "B", right+down "D", left+up "9", left+down "F". For example, Left followed by Up leaves
        ' both axes on, with PanRight and TiltDown False, which gives "9".
        If PanOn = False Then
            If TiltOn = True Then
                If TiltDown Then
                    Data = Data + "E"
                Else
                    Data = Data + "A"
                End If
            Else
                Data = Data + "1"
            End If
        Else
            If TiltOn = False Then
                If PanRight Then
                    Data = Data + "C"

                Else
                    Data = Data + "8"
                End If
            Else
                If PanRight Then
                    If TiltDown Then
                        Data = Data + "D"
                    Else
                        Data = Data + "B"
                    End If
                Else
                    If TiltDown Then
                        Data = Data + "F"
                    Else
                        Data = Data + "9"
                    End If
                End If
            End If
        End If
        ' Pan speed goes first, then tilt speed. A stopped axis still sends the last speed stored
        ' for it, scaled to at least 1.
        Data = Data + CharToHex(ScaleSpeed(PanSpeed))
        Data = Data + CharToHex(ScaleSpeed(TiltSpeed))
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Converts a 0–100 percentage to 1–255. For example, 0 is clamped up to 1, 100 gives 255, and
    ''' 200 gives 510, which is clamped to MaxSpeed 255.
    ''' </summary>
    Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
        ScaleSpeed = CInt(2.55 * SpeedPercent)
        If ScaleSpeed < 1 Then
            ScaleSpeed = 1
        End If
        If ScaleSpeed > MaxSpeed Then
            ScaleSpeed = MaxSpeed
        End If
    End Function

    ''' <summary>
    ''' Wraps a body as STX "AD" address ";GC" code ":" body ETX. The code character is chosen from
    ''' the body length.
    ''' </summary>
    Public Sub Send(ByVal Data As String)
        Dim Address As String
        Dim ASCIICode As String

        ' The address text is read at every call, so changes made by ReceiveData or the user apply
        ' from the next command.
        Address = CharToHex(CInt(Val(Camset.CurrentAddress.Text)))
        ' Only the listed lengths get their own code character. Other lengths fall to Case Else
        ' and get "7", for example the 13-character camera power bodies, "WFF", "T" and the
        ' 51-character caption body.
        Select Case Len(Data)
            Case 7
                ASCIICode = "7"
            Case 15
                ASCIICode = "F"
            Case 22
                ASCIICode = "N"
            Case 30
                ASCIICode = "N"
            Case 38
                ASCIICode = "V"
            Case 46
                ASCIICode = "^"
            Case 54
                ASCIICode = "f"
            Case 62
                ASCIICode = "n"
            Case &H46
                ASCIICode = "v"
            Case &H4E
                ASCIICode = "~"
            Case 86
                ASCIICode = "("
            Case Else
                ASCIICode = "7"
        End Select
        ' For example, ZoomIn's 7-character body "2021228" becomes STX, "AD", the address,
        ' ";GC7:2021228", ETX.
        Data = Chr(&H2) + "AD" + Address + ";GC" + ASCIICode + ":" + Data + Chr(&H3)
        Transmit(Data)
    End Sub

    ''' <summary>
    ''' Up, Down, Left and Right set only their own axis flags and speed and then resend the
    ''' combined state through ManualControl; none of them waits for a reply.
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
    ''' Clears both axes so ManualControl sends direction "1", then sends a second fixed command.
    ''' Neither command is followed by a wait.
    ''' </summary>
    Public Sub StopMic() Implements Control.StopMic
        PanOn = False
        TiltOn = False
        StopIris = True
        FocusOn = False
        ManualControl()
        Data = "2021224"
        Call Send(Data)
    End Sub

    ''' <summary>
    ''' Zoom, focus, iris, wiper, washer and IR commands are fixed 7-character bodies, and each
    ''' waits up to Camset.DefaultWait for 19 bytes without checking the result.
    ''' </summary>
    Public Sub ZoomIn() Implements Control.ZoomIn
        Data = "2021228"
        Call Send(Data)
        WaitForResponse(Camset.DefaultWait, 19)
    End Sub

    Public Sub ZoomOut() Implements Control.ZoomOut
        Data = "202122C"
        Call Send(Data)
        WaitForResponse(Camset.DefaultWait, 19)
    End Sub

    Public Sub FocusNear() Implements Control.FocusNear
        Data = "202126E"
        Call Send(Data)
        ' Checking the manual focus radio here also happens when PanasonicMenuValUp or
        ' PanasonicMenuValDown reuse these focus methods.
        AuxQuickStart.ManualFocusRadio.Checked = True
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    Public Sub FocusFar() Implements Control.FocusFar
        Data = "202126A"
        Call Send(Data)
        AuxQuickStart.ManualFocusRadio.Checked = True
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    Public Sub IrisOpen() Implements Control.IrisOpen
        Data = "0021002"
        Call Send(Data)
        ' Checking the manual iris radio here also happens when PanasonicMenuPosUp or
        ' PanasonicMenuPosDown reuse these iris methods.
        AuxQuickStart.ManualIrisRadio.Checked = True
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    Public Sub IrisClose() Implements Control.IrisClose
        Data = "0021003"
        Call Send(Data)
        AuxQuickStart.ManualIrisRadio.Checked = True
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    ''' <summary>
    ''' Unlike the manual iris and focus commands, AutoIris and AutoFocus do not change any radio on
    ''' AuxQuickStart.
    ''' </summary>
    Public Sub AutoIris() Implements Control.AutoIris
        Data = "2021005"
        Call Send(Data)
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    Public Sub ManualIris() Implements Control.ManualIris

    End Sub

    Public Sub AutoFocus() Implements Control.AutoFocus
        Data = "2021A1A"
        Call Send(Data)
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    Public Sub ManualFocus() Implements Control.ManualFocus

    End Sub

    ''' <summary>
    ''' The body depends on the WiperCheck state at the time of the call.
    ''' </summary>
    Public Sub Wiper() Implements Control.Wiper
        If AuxQuickStart.WiperCheck.Checked Then
            Data = "2021000"
            Call Send(Data)
        Else
            Data = "2021001"
            Call Send(Data)
        End If
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    ''' <summary>
    ''' PTZ_SCALE_ON 59 and PTZ_SCALE_OFF 58 are both below 64, so they are sent as 158 and 157.
    ''' </summary>
    Public Sub PTZScale() Implements Control.PTZScale
        If AuxQuickStart.PTZScaleCheck.Checked Then
            LearnPreset(PTZ_SCALE_ON)
        Else
            LearnPreset(PTZ_SCALE_OFF)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as Wiper, driven by WasherCheck.
    ''' </summary>
    Public Sub Washer() Implements Control.Washer
        If AuxQuickStart.WasherCheck.Checked Then
            Data = "2021160"
            Call Send(Data)
        Else
            Data = "2021161"
            Call Send(Data)
        End If
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    ''' <summary>
    ''' Same pattern as Wiper, driven by IRCheck, but the body starts with "0021".
    ''' </summary>
    Public Sub IR() Implements Control.IR
        If AuxQuickStart.IRCheck.Checked Then
            Data = "0021040"
            Call Send(Data)
        Else
            Data = "0021041"
            Call Send(Data)
        End If
        WaitForResponse(Camset.DefaultWait, 19)

    End Sub

    ''' <summary>
    ''' DigitalZoom and AutoPan only resend the current movement state through ManualControl.
    ''' </summary>
    Public Sub DigitalZoom() Implements Control.DigitalZoom
        ManualControl()
    End Sub

    Public Sub AutoPan() Implements Control.AutoPan
        ManualControl()
    End Sub

    ''' <summary>
    ''' The reverse, flip, wash-wipe, alarm, digital-zoom, lowlight, autoflip, photocell and auto-IR
    ''' switches below each learn one fixed preset number. Those above 64 (188 to 195) use the
    ''' second LearnPreset form; the rest use number + 99.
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
    ''' The "r" bodies are 13 characters, so Send gives them code "7". Neither power command waits
    ''' for a reply.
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
        LearnPreset(AUTO_IR_ON_PRESET)
    End Sub

    Public Sub AutoIROff() Implements Control.AutoIROff
        LearnPreset(AUTO_IR_OFF_PRESET)
    End Sub

    ''' <summary>
    ''' Reads six values by index 0 to 5 with one request per index. Each request waits up to 500 ms
    ''' for 36 bytes, and a failed read leaves that label unchanged.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity
        Dim TempHum As Byte

        For TempHum = 0 To 5

            Data = "0021F01:0022" + CharToHex(TempHum) + "0"
            Send(Data)
            If WaitForResponse(500, &H24) Then

                Select Case TempHum
                    Case 0
                        ' Temperature is four hex digits at position 27, divided by 10, minus 40.
                        ' For example, "0258" = 600 gives 60 − 40 = 20.
                        TemperatureTimers.CurrentTempLabel.Text = Val("&H" + Mid(Response, 27, 4)) / 10 - 40
                    Case 1
                        TemperatureTimers.MaxTempLabel.Text = Val("&H" + Mid(Response, 27, 4)) / 10 - 40
                    Case 2
                        TemperatureTimers.MinTempLabel.Text = Val("&H" + Mid(Response, 27, 4)) / 10 - 40
                    Case 3
                        ' Humidity is the same field divided by 10; for example, "01C2" = 450
                        ' gives 45.
                        TemperatureTimers.CurrentHumidityLabel.Text = Val("&H" + Mid(Response, 27, 4)) / 10
                    Case 4
                        TemperatureTimers.MaxHumidityLabel.Text = Val("&H" + Mid(Response, 27, 4)) / 10
                    Case 5
                        TemperatureTimers.MinHumidityLabel.Text = Val("&H" + Mid(Response, 27, 4)) / 10
                End Select
            End If
        Next
    End Sub


    ''' <summary>
    ''' Reads seven counters by index 7 to 13 with the same request form as GetTempHumidity and
    ''' fills one row of week, day, hour, minute and second labels for each.
    ''' </summary>
    Public Sub GetTimers() Implements Control.GetTimers
        Dim Value As Integer
        Dim Hour As Integer
        Dim Minute As Integer
        Dim Second As Integer
        Dim TimerNumber As Byte

        For TimerNumber = 7 To 13

            Data = "0021F01:0022" + CharToHex(TimerNumber) + "0"
            Send(Data)
            If WaitForResponse(500, &H24) Then
                ' The day count is four hex digits at position 27. Hours, minutes and seconds are
                ' two hex digits each at positions 31, 33 and 35; for example, "17" gives 23.
                Value = Val("&H" + Mid(Response, 27, 4))
                Hour = Val("&H" + Mid(Response, 31, 2))
                Minute = Val("&H" + Mid(Response, 33, 2))
                Second = Val("&H" + Mid(Response, 35, 2))

                Select Case TimerNumber

                    Case 7
                        ' Days are split into whole weeks and remaining days, and "0#" pads to two
                        ' digits. For example, "0064" = 100 days shows weeks "14" and days "02".
                        TemperatureTimers.SinceBuiltW.Text = Format(Value \ 7, "0#")
                        TemperatureTimers.SinceBuiltD.Text = Format(Value Mod 7, "0#")
                        TemperatureTimers.SinceBuiltH.Text = Format(Hour, "0#")
                        TemperatureTimers.SinceBuiltM.Text = Format(Minute, "0#")
                        TemperatureTimers.SinceBuiltS.Text = Format(Second, "0#")

                    Case 8
                        TemperatureTimers.OnTourW.Text = Format(Value \ 7, "0#")
                        TemperatureTimers.OnTourD.Text = Format(Value Mod 7, "0#")
                        TemperatureTimers.OnTourH.Text = Format(Hour, "0#")
                        TemperatureTimers.OnTourM.Text = Format(Minute, "0#")
                        TemperatureTimers.OnTourS.Text = Format(Second, "0#")

                    Case 9
                        TemperatureTimers.PanningW.Text = Format(Value \ 7, "0#")
                        TemperatureTimers.PanningD.Text = Format(Value Mod 7, "0#")
                        TemperatureTimers.PanningH.Text = Format(Hour, "0#")
                        TemperatureTimers.PanningM.Text = Format(Minute, "0#")
                        TemperatureTimers.PanningS.Text = Format(Second, "0#")

                    Case 10
                        TemperatureTimers.TiltingW.Text = Format(Value \ 7, "0#")
                        TemperatureTimers.TiltingD.Text = Format(Value Mod 7, "0#")
                        TemperatureTimers.TiltingH.Text = Format(Hour, "0#")
                        TemperatureTimers.TiltingM.Text = Format(Minute, "0#")
                        TemperatureTimers.TiltingS.Text = Format(Second, "0#")

                    Case 11
                        TemperatureTimers.StationaryW.Text = Format(Value \ 7, "0#")
                        TemperatureTimers.StationaryD.Text = Format(Value Mod 7, "0#")
                        TemperatureTimers.StationaryH.Text = Format(Hour, "0#")
                        TemperatureTimers.StationaryM.Text = Format(Minute, "0#")
                        TemperatureTimers.StationaryS.Text = Format(Second, "0#")

                    Case 12
                        TemperatureTimers.WipingW.Text = Format(Value \ 7, "0#")
                        TemperatureTimers.WipingD.Text = Format(Value Mod 7, "0#")
                        TemperatureTimers.WipingH.Text = Format(Hour, "0#")
                        TemperatureTimers.WipingM.Text = Format(Minute, "0#")
                        TemperatureTimers.WipingS.Text = Format(Second, "0#")

                    Case 13
                        TemperatureTimers.IRW.Text = Format(Value \ 7, "0#")
                        TemperatureTimers.IRD.Text = Format(Value Mod 7, "0#")
                        TemperatureTimers.IRH.Text = Format(Hour, "0#")
                        TemperatureTimers.IRM.Text = Format(Minute, "0#")
                        TemperatureTimers.IRS.Text = Format(Second, "0#")
                End Select
            End If
        Next TimerNumber

    End Sub

    ''' <summary>
    ''' Uses the same prefix as the temperature and timer reads with a fixed index field of 06. No
    ''' reply is awaited.
    ''' </summary>
    Public Sub ClearStatistics() Implements Control.ClearStatistics
        Data = "0021F01:0022060"
        Send(Data)
    End Sub

    ''' <summary>
    ''' Sends "[00" followed by the hex ASCII code of each digit; for example, "123" becomes
    ''' "[00313233". Any non-digit shows an error and sends nothing. An empty serial sends only
    ''' "[00".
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
        Next

        Send(Data)
    End Sub

    Public Sub GetSerialNumber() Implements Control.GetSerialNumber

    End Sub

    ''' <summary>
    ''' Alarm numbers start at 1 and map to 31 onward, for example alarm 1 to preset 31 and alarm 8
    ''' to 38, sent as 130 to 137.
    ''' </summary>
    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
        LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
    End Sub

    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

    End Sub

    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

    End Sub

    ''' <summary>
    ''' The wash position (48), alarm position (49), end-stop search (98) and boot message (99) are
    ''' learned preset numbers too; 98 and 99 use the second form.
    ''' </summary>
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
    ''' The relay byte goes in the index field of the "0021F03" form, and no reply is awaited.
    ''' </summary>
    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
        Data = "0021F03:0022" + CharToHex(RelayData) + "0"
        Send(Data)
    End Sub

    Public Sub RecalibrateNow() Implements Control.RecalibrateNow

    End Sub

    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

    End Sub

    ''' <summary>
    ''' Soft limits use 127 and 128, and the non-dwell corners below use 129 and 130; all are sent
    ''' in the second LearnPreset form.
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
    ''' Each privacy action learns one number from the 131–145 range and waits in LearnPreset.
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
    ''' Sends two commands, the first carrying Byte1 in the "E00" form and the second Byte2 in the
    ''' "E01" form, with no wait between or after them.
    ''' </summary>
    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
        Data = "2021E00:2022" + CharToHex(Byte1) + "0"
        Send(Data)
        Data = "2021E01:2022" + CharToHex(Byte2) + "0"
        Send(Data)
    End Sub
    ''' <summary>
    ''' Builds a caption body of "y", the type, a row+column location, a colour and 21 two-character
    ''' glyph codes, taking location and colour from the SettingsCaptions radios.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
        Dim CaptionTypeText As String
        ' This local named Len hides the Len function, so the function is called as
        ' Microsoft.VisualBasic.Len throughout this method.
        Dim Len As String
        Dim PosX As String
        Dim Colour As String
        Dim CaptionLoc, CaptionStart As String
        Dim CaptionText As String
        Dim i As Byte

        CaptionLoc = "0000"
        Colour = "00"
        CaptionStart = "00"
        CaptionTypeText = CharToHex(CaptionType)
        ' Column that centres the caption. A 6-character caption gives 12 − 3 = 9. A 5-character
        ' caption gives 9.5, which CInt rounds to the even number 10.
        Len = CharToHex(CInt(12 - Microsoft.VisualBasic.Len(Caption) / 2))
        ' Column for right alignment; for example, a 6-character caption gives 24 − 6 = 18.
        PosX = CharToHex(24 - Microsoft.VisualBasic.Len(Caption))


        ' The radios are tested in order and each match overwrites the last, so if several are
        ' checked the last one in this list wins. If none is checked, "0000" is kept.
        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Then
            CaptionLoc = "0000"
        End If
        If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Then
            CaptionLoc = "00" + Len
        End If
        If SettingsCaptions.CaptionLocationTopRightRadio.Checked Then
            CaptionLoc = "00" + PosX
        End If
        If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Then
            CaptionLoc = "0500"
        End If
        If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Then
            CaptionLoc = "05" + Len
        End If
        If SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then
            CaptionLoc = "05" + PosX
        End If
        If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then
            CaptionLoc = "0A00"
        End If
        If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then
            CaptionLoc = "0A" + Len
        End If
        If SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then
            CaptionLoc = "0A" + PosX
        End If


        ' Same overwrite order for colour; if no colour radio is checked, "00" is kept.
        If SettingsCaptions.CaptionColourWhiteRadio.Checked Then
            Colour = "00"
        End If
        If SettingsCaptions.CaptionColourYellowRadio.Checked Then
            Colour = "01"
        End If
        If SettingsCaptions.CaptionColourPurpleRadio.Checked Then
            Colour = "02"
        End If
        If SettingsCaptions.CaptionColourRedRadio.Checked Then
            Colour = "03"
        End If
        If SettingsCaptions.CaptionColourCyanRadio.Checked Then
            Colour = "04"
        End If
        If SettingsCaptions.CaptionColourGreenRadio.Checked Then
            Colour = "05"
        End If
        If SettingsCaptions.CaptionColourBlueRadio.Checked Then
            Colour = "06"
        End If

        ' Capital letters map to 0–25 (A is 0), digits 1–9 map to 30–38 (Asc minus 19), "0" and
        ' some punctuation use fixed codes, and any other character becomes "1B", the same code as
        ' a space.
        For i = 1 To Microsoft.VisualBasic.Len(Caption)
            If Mid(Caption, i, 1) Like "[A-Z]" Then
                CaptionStart = CharToHex(Asc(Mid(Caption, i, 1)) - &H41)
            ElseIf Mid(Caption, i, 1) Like "[1-9]" Then
                CaptionStart = CharToHex(Asc(Mid(Caption, i, 1)) - 19)
            Else
                Select Case Mid(Caption, i, 1)
                    Case "0"
                        CaptionStart = "27"
                    Case " "
                        CaptionStart = "1B"
                    Case "-"
                        CaptionStart = "4F"
                    Case "/"
                        CaptionStart = "4E"
                    Case "."
                        CaptionStart = "4C"
                    Case ","
                        CaptionStart = "4D"
                    Case ":"
                        CaptionStart = "4A"
                    Case "'"
                        CaptionStart = "4B"
                    Case "?"
                        CaptionStart = "1C"
                    Case "!"
                        CaptionStart = "1D"
                    Case "&"
                        CaptionStart = "1A"
                    Case Else
                        CaptionStart = "1B"
                End Select
            End If
            CaptionText = CaptionText + CaptionStart
        Next
        ' Pads with "1B" up to 21 glyph pairs. An n-character caption already has n pairs, and the
        ' loop adds 21 − n; for example, 5 characters gets 16 pads. Captions longer than 21
        ' characters are not trimmed.
        For i = Microsoft.VisualBasic.Len(CaptionText) \ 2 To 20
            CaptionText = CaptionText + "1B"
        Next

        ' With 21 pairs the body is 1 + 2 + 4 + 2 + 42 = 51 characters, which Send gives code "7".
        Data = "y" + CaptionTypeText + CaptionLoc + Colour + CaptionText
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' ToggleCaptions and ToggleCaptionMode send fixed 3-character bodies; each call flips the
    ''' state rather than setting it.
    ''' </summary>
    Public Sub ToggleCaptions() Implements Control.ToggleCaptions
        Data = "q20"
        Call Send(Data)
    End Sub

    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
        Data = "q04"
        Call Send(Data)
    End Sub

    ''' <summary>
    ''' A 'B' followed by the sector number, start and end through CharToHex; no reply is awaited.
    ''' </summary>
    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
        Data = "B" + CharToHex(SectorNo)
        Data = Data + CharToHex(SectorStart)
        Data = Data + CharToHex(SectorEnd)
        Call Send(Data)
    End Sub

    ''' <summary>
    ''' OnScreenDataOn and OnScreenDataOff both learn OSD_ON (60, sent as 159), so they send the
    ''' same command.
    ''' </summary>
    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
        LearnPreset(OSD_ON)
    End Sub

    Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
        LearnPreset(OSD_ON)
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


    ''' <summary>
    ''' The alarm number sits between the "l01" prefix and four zeros; DisableMatrixAlarm sends the
    ''' same form with the alarm field "00".
    ''' </summary>
    Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
        Data = "l01" + CharToHex(Alarm) + "0000"
        Call Send(Data)
    End Sub


    Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
        Data = "l01000000"
        Call Send(Data)


    End Sub

    ''' <summary>
    ''' The channel is appended after "l020000".
    ''' </summary>
    Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
        Data = "l020000" + CharToHex(Channel)
        Send(Data)
    End Sub

    ''' <summary>
    ''' Selects the tour by learning 87 + tour − 1 (tour 1 gives 87, tour 6 gives SET_TOUR6_PRESET
    ''' 92), then sends "T" to start it.
    ''' </summary>
    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
        Data = "T"
        Call Send(Data)
    End Sub

    ''' <summary>
    ''' Selects the tour the same way, then sends a fixed start command; StartRecordPattern below
    ''' uses the same selection with a different body.
    ''' </summary>
    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
        Data = "2021490"
        Call Send(Data)

    End Sub

    ''' <summary>
    ''' Selects the tour, then sends the presets in blocks of eight, each block as "R00", dwell,
    ''' block index and eight preset numbers, with any number above MaxPresetNo replaced by 0. For
    ''' example, MaxPresetNo 20 sends blocks 0–2 holding 1–8, 9–16, and 17–20 followed by four
    ''' zeros. MaxPresetNo 16 sends a third block of eight zeros.
    ''' </summary>
    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
        Dim i As Byte
        Dim j As Byte
        Dim PresetNo As Byte

        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
        For i = 0 To (MaxPresetNo) \ 8

            Data = "R00" + CharToHex(Dwell) + CharToHex(i)
            For j = 1 To 8
                PresetNo = j + (i) * 8
                If PresetNo > MaxPresetNo Then PresetNo = 0
                Data = Data + CharToHex(PresetNo)
            Next j

            Call Send(Data)
        Next i
    End Sub

    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
        LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)
        Data = "2021494"
        Call Send(Data)
    End Sub

    ''' <summary>
    ''' Sends a fixed stop body without selecting a tour first.
    ''' </summary>
    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

        Data = "2021491"
        Call Send(Data)
    End Sub


    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

    End Sub

    ''' <summary>
    ''' Returns False only when the user cancels the zero-address prompt; every other path sends and
    ''' returns True without waiting for a reply.
    ''' </summary>
    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
        Dim Confirm As MsgBoxResult

        ChangeAddress = False

        If NewAddress = 0 Then
            Confirm = MsgBox("Setting an address of zero will cause the " + _
                            "camera to use its PCB SERIAL number as its new address", _
                            MsgBoxStyle.OkCancel, "Info")
            If Confirm = MsgBoxResult.Cancel Then
                Exit Function
            End If
        End If

        ' Values above 254 are replaced by 1, and the new-address box is updated to match before
        ' sending.
        If NewAddress > 254 Then
            NewAddress = 1
            MicSettings.NewAddress.Text = 1
            MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
        End If


        ' CurrentAddress is not changed here, so later commands still go to the old address until
        ' that text box changes.
        Data = "0021F07:0022" + CharToHex(NewAddress) + "0"
        Send(Data)

        ChangeAddress = True
    End Function

    ''' <summary>
    ''' ResetMic and LoadFactoryDefaults send 3-character "W" bodies without waiting for a reply.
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
    ''' Acts only on the exact baud text "Toggle 9600/4800"; any other text sends nothing. Protocol
    ''' is not read.
    ''' </summary>
    Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

        If BaudRate = "Toggle 9600/4800" Then

            Data = "q80"
            Send(Data)
        End If
    End Sub

    Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

    End Sub

    Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

    End Sub

    ''' <summary>
    ''' Sends the command byte and two data bytes as three separate commands in the index field of
    ''' forms 04, 05 and 06, with no reply awaited between them.
    ''' </summary>
    Public Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)
        Data = "0021F04:0022" + CharToHex(CommandByte) + "0"
        Send(Data)
        Data = "0021F05:0022" + CharToHex(DataByte1) + "0"
        Send(Data)
        Data = "0021F06:0022" + CharToHex(DataByte2) + "0"
        Send(Data)
    End Sub

    Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
        ' The thermal wrappers below differ only in the fixed command and data bytes they pass.
        ThermalCommand(&H79, 0, 0)
    End Sub

    Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
        ThermalCommand(&H79, 0, 1)
    End Sub

    Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
        ThermalCommand(&HA, 0, 0)
    End Sub

    Public Sub ThermalLowGain() Implements Control.ThermalLowGain
        ThermalCommand(&HA, 0, 1)
    End Sub

    Public Sub ThermalHighGain() Implements Control.ThermalHighGain
        ThermalCommand(&HA, 0, 2)
    End Sub

    Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
        ThermalCommand(&H11, 0, 3)
    End Sub

    Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
        ThermalCommand(&H11, 0, 0)
    End Sub

    Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
        'Doesn't seem to work on live camera
        ThermalCommand(&HB, 0, 1)

    End Sub

    Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
        'Doesn't seem to work on live camera
        ThermalCommand(&HB, 0, 0)
    End Sub

    Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
        ThermalCommand(&H13, 0, 0)
    End Sub


    Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
        ThermalCommand(&H13, 0, 5)
    End Sub

    Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
        ThermalCommand(&H13, 0, 1)
    End Sub

    Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
        ThermalCommand(&H13, 0, 2)
    End Sub


    Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
        ThermalCommand(&H13, 0, 3)
    End Sub

    Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
        ThermalCommand(&H13, 0, 6)
    End Sub

    Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
        ThermalCommand(&H10, 0, 0)
    End Sub

    Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
        ThermalCommand(&H10, 0, 1)
    End Sub

    Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
        ThermalCommand(&H10, 0, 2)
    End Sub

    Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
        ThermalCommand(&H10, 0, 5)
    End Sub

    Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
        ThermalCommand(&H10, 0, 6)
    End Sub

    Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
        ThermalCommand(&H10, 0, 8)
    End Sub

    Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
        ThermalCommand(&H10, 0, 9)
    End Sub

    Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
        ThermalCommand(&H10, 0, 10)
    End Sub

    Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
        ThermalCommand(&H10, 0, 7)
    End Sub

    Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
        ThermalCommand(&H10, 0, 4)
    End Sub

    Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
        ThermalCommand(&H10, 0, 3)
    End Sub

    ''' <summary>
    ''' Contrast must fit in a Byte (0–255), because ThermalCommand's parameters are Bytes.
    ''' </summary>
    Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
        ThermalCommand(&H14, 0, Contrast)
    End Sub

    Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
        ' Brightness is split into a high byte and a low byte; for example, 300 becomes 1 and 44.
        ' Values up to 65535 fit.
        ThermalCommand(&H15, Brightness \ 256, Brightness Mod 256)
    End Sub

    Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
        ThermalCommand(&HC, 0, 0)
    End Sub

    Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
        ' The FFC period is split the same way as brightness.
        ThermalCommand(&HD, FFCPeriod \ 256, FFCPeriod Mod 256)
    End Sub

    ''' <summary>
    ''' Parses text such as "30 31 41" into the characters "01A" and sends them. Runs of digits and
    ''' capital A–F form tokens, and any other character ends a token. Every token must be exactly
    ''' two hex digits in the range &amp;H15 to &amp;H7E; otherwise a message box appears and
    ''' nothing is sent.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
        Dim CurrentByte As Integer
        Dim CurrentCharacter As String

        CurrentCharacter = Nothing
        Data = Nothing
        For CurrentByte = 1 To Len(Command)
            If IsNumeric(Mid(Command, CurrentByte, 1)) Or Mid(Command, CurrentByte, 1) Like "[A-F]" Then
                CurrentCharacter = CurrentCharacter + Mid(Command, CurrentByte, 1)
            Else
                ' Two separators in a row produce a zero-length token and therefore this error.
                If Len(CurrentCharacter) <> 2 Then
                    MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub
                End If
                If Val("&H" + CurrentCharacter) >= &H15 And Val("&H" + CurrentCharacter) <= &H7E Then
                    Data = Data + Chr(Val("&H" + CurrentCharacter))
                    CurrentCharacter = Nothing
                Else
                    MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
                    Exit Sub
                End If
            End If
        Next
        ' The last token has no separator after it, so it is checked here before the command is
        ' sent.
        If Len(CurrentCharacter) <> 2 Then
            MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If
        If Val("&H" + CurrentCharacter) >= &H15 And Val("&H" + CurrentCharacter) <= &H7E Then
            Data = Data + Chr(Val("&H" + CurrentCharacter))
            CurrentCharacter = Nothing
            Send(Data)
        Else
            MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Sets the serial port to 4800 baud, no parity, 8 data bits and 1 stop bit, then sets the
    ''' Enabled, Visible and Text state of controls across the shared forms. Every call writes all
    ''' of these again, so it undoes any changes made to them since the last call.
    ''' </summary>
    Public Sub SetupForm() Implements Control.SetupForm

        ' Stays False for the whole setup, including the baud-list rebuild, and is set back to
        ' True only at the very end.
        Camset.EnableListChanges = False

        'Setup the com parameters to the defaults
        Camset.SetupCommPort(4800, Parity.None, 8, 1)

        'Camera Configuration
        Camset.ConfigureMicCommsButton.Enabled = True

        'Patterns
        SettingsControl.SSBottomRightButton.Enabled = True
        SettingsControl.SSTopLeftButton.Enabled = True
        SettingsControl.ClearSoftStopsButton.Enabled = True
        SettingsControl.ClearNonDwellButton.Enabled = False
        SettingsControl.NDZBottomRightButton.Enabled = False
        SettingsControl.NDZTopLeftButton.Enabled = False

        'Tours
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


        'Presets
        PresetsTours.LearnAllPresetsButton.Enabled = True
        PresetsTours.PresetNumberButton.Enabled = True
        PresetsTours.GotoPresetButton.Enabled = True
        PresetsTours.LearnPresetButton.Enabled = True
        PresetsTours.PresetNumberText.Enabled = True


        'Mic Comms Page
        MicSettings.MicBaudRateList.Enabled = False


        CamsetSettings.TwoWire.Enabled = True
        CamsetSettings.HalfDuplex.Enabled = True
        CamsetSettings.FourWire.Enabled = True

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
        AuxQuickStart.PTZScaleCheck.Enabled = False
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

        'Main Menu Controls
        Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
        Camset.ShowBootMessageToolStripMenuItem.Enabled = True
        Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
        Camset.ResetMICToolStripMenuItem.Enabled = False


        MicSettings.NewAddress.Enabled = True
        Camset.CurrentAddress.Enabled = True
        Camset.SiteText.Visible = False
        Camset.SiteLabel.Visible = False

        'Comms Setup
        Camset.CamsetBaudRateList.Enabled = True
        ' The baud list is rebuilt with 4800 as its only entry and that entry selected, matching
        ' the port setup above.
        Camset.CamsetBaudRateList.Items.Clear()
        Camset.CamsetBaudRateList.Items.Add("4800")
        Camset.CamsetBaudRateList.SelectedItem = "4800"

        'Tours
        PresetsTours.PlayTourButton.Enabled = True
        PresetsTours.PatternTourNumberText.Enabled = False

        'Aux
        MicSettings.MicProtocolList.Enabled = False
        AuxQuickStart.AuxValueText.Enabled = False
        AuxQuickStart.AuxOnButton.Enabled = False
        AuxQuickStart.AuxOffButton.Enabled = False

        'Lens Recalibration
        SettingsCamera.ApplyLensRecalButton.Enabled = False
        SettingsCamera.LensRecalPeriodText.Enabled = False
        SettingsCamera.LensRecalInactivityText.Enabled = False
        SettingsCamera.RecalibrateNowButton.Enabled = False

        'Pan Reverse
        SettingsControl.PanReverseOffRadio.Enabled = True
        SettingsControl.PanReverseOnRadio.Enabled = True
        SettingsControl.PanReverseOnRadio.Text = "On"
        SettingsControl.PanReverseOffRadio.Visible = True

        'Tilt Reverse
        SettingsControl.TiltReverseOffRadio.Enabled = True
        SettingsControl.TiltReverseOffRadio.Visible = True
        SettingsControl.TiltReverseOnRadio.Enabled = True
        SettingsControl.TiltReverseOnRadio.Text = "On"

        SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
        SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True

        'Image Flip
        SettingsControl.ImageFlipOffRadio.Enabled = True
        SettingsControl.ImageFlipOnRadio.Enabled = True

        SettingsControl.ImageFlipOffRadio.Visible = True
        SettingsControl.ImageFlipOnRadio.Text = "On"

        SettingsControl.WashwipeOffRadio.Enabled = True
        SettingsControl.WashwipeOnRadio.Enabled = True

        'Settings - Alarms    
        SettingsAlarm.AutoAlarmOffRadio.Enabled = True
        SettingsAlarm.AutoAlarmOnRadio.Enabled = True

        SettingsCamera.DigitalZoomOffRadio.Enabled = False
        SettingsCamera.DigitalZoomOnRadio.Enabled = False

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

        SettingsIRLowlight.MaxGainList.Enabled = False
        SettingsIRLowlight.MinShutterList.Enabled = False

        DefaultLoader.LoadFactoryDefaults.Enabled = False

        'Basic Setup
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

        SettingsIRLowlight.IRIlluminationOnRadio.Enabled = False
        SettingsIRLowlight.IRIlluminationOffRadio.Enabled = False

        'Motor Tests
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

        'Automatic Mode Rotaion Tests
        RotationAnalyser.TestModeAutoRadio.Checked = True
        ' The auto test mode radio is checked just before this, so the rotation analyser always
        ' starts in auto mode after setup.
        RotationAnalyser.TestModeAutoRadio.Enabled = True
        RotationAnalyser.TestModeManualRadio.Enabled = True
        RotationAnalyser.RotationAnalyserStart.Enabled = True
        RotationAnalyser.RotationAnalyserStop.Enabled = True

        'Captions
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

        'Privacy Masking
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


        'Self Diagnosis
        CommsTesting.CancelCommsTestButton.Enabled = False
        CommsTesting.CommsTestResults2Text.Enabled = False
        CommsTesting.DetectAllMicsButton.Enabled = False
        CommsTesting.CommsTestResultsText.Enabled = False
        CommsTesting.CommsTestButton.Enabled = False
        CommsTesting.AlarmCommsTestRadio.Enabled = False
        CommsTesting.CamCommsTestRadio.Enabled = False
        CommsTesting.MicCommsTestRadio.Enabled = False
        CommsTesting.CommsTestRepsText.Enabled = False

        'Data Monitor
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
        DirectCommand.DirectCommandtext.Enabled = True

        'Temperature and Timers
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

        'Basic Setup
        SettingsThermal.ThermalBrightnessButton.Enabled = True
        SettingsThermal.ThermalBrightnessText.Enabled = True
        SettingsThermal.ThermalContrastButton.Enabled = True
        SettingsThermal.ThermalContrastText.Enabled = True

        'Thermal AGC Modes
        SettingsThermal.ThermalAGCLogarithmicRadio.Enabled = True
        SettingsThermal.ThermalAGCLinearRadio.Enabled = True
        SettingsThermal.ThermalAGCManualRadio.Enabled = True
        SettingsThermal.ThermalAGCAutoBrightRadio.Enabled = True
        SettingsThermal.ThermalAGCOnceBrightRadio.Enabled = True
        SettingsThermal.ThermalAGCHistogramRadio.Enabled = True

        'Thermal Palette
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

        'Thermal Palette Gain Modes
        SettingsThermal.ThermalGainModeHighRadio.Enabled = True
        SettingsThermal.ThermalGainModeLowRadio.Enabled = True
        SettingsThermal.ThermalGainModeAutoRadio.Enabled = True

        'Thermal Image Flip
        SettingsThermal.ThermalImageFlipOffRadio.Enabled = True
        SettingsThermal.ThermalImageFlipOnRadio.Enabled = True

        'Thermal FFC Modes
        SettingsThermal.ThermalPerformManualFFCButton.Enabled = True

        'Sony Set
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

        ' Restored only after every control has been set; an exception earlier in the method would
        ' leave it False.
        Camset.EnableListChanges = True
    End Sub

    Public Sub GetMicStatus() Implements Control.GetMicStatus

    End Sub

    ''' <summary>
    ''' Auto-home settings learn 50 (preset), 68 (tour) or 51 (off), all sent in the first form as
    ''' number + 99.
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

    Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
        ReadSonySetCommand = Nothing
    End Function

    ''' <summary>
    ''' The Sony-set preset number is offset from CAMERA_COMMAND_PRESET1 and then reduced by one
    ''' more in GotoPreset; for example, preset 1 calls GotoPreset(76), which sends index 75.
    ''' </summary>
    Public Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset
        GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)
    End Sub

    ''' <summary>
    ''' Menu on/off and enter use the GotoPreset prefix with fixed index fields and do not wait for
    ''' a reply.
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
    ''' Menu cursor and value keys reuse the iris and focus commands, including their radio changes
    ''' and 19-byte waits.
    ''' </summary>
    Public Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp
        IrisOpen()
    End Sub

    Public Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown
        IrisClose()
    End Sub

    Public Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp
        FocusNear()
    End Sub

    Public Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown
        FocusFar()
    End Sub

    'Privacy4 Latest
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
    ''' Each configuration is two PrivacyCommand calls, which is four commands in all;
    ''' Val("&amp;H50") is 80, so the first pair always starts with 80.
    ''' </summary>
    Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
        PrivacyCommand(Val("&H50"), Val("&H01"))
        PrivacyCommand(Val("&H08"), Val("&H07"))

    End Sub
    ''' <summary>
    ''' Canted and InvertedIR send the same four bytes: 80/3, then 8/7.
    ''' </summary>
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
