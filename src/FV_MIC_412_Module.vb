' Drives a pan-tilt-zoom unit over a serial link by building short ASCII command payloads and
' framing them in Send with the address, frame length, wiring mode and an XOR checksum before
' handing them to Communications.Transmit. Incoming bytes arrive one at a time in ReceiveData,
' which separates boot text lines from framed replies and sets ResponseSaved once a reply reaches
' the length its header declares. Many commands call Send and then WaitForResponse, which polls
' that flag while pumping UI events, and then read hex fields from fixed positions in Response.
' Many settings are switched by learning reserved preset numbers above the 64 user presets. Live
' movement goes through ManualControl, which packs sticky motion flags and several quick-start
' form controls into one command, and results are written straight onto the program's forms.
Option Strict Off
Option Explicit On
Imports System
Imports System.Threading
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports System.IO
Module FV_MIC_412_Module

    ''' <summary>
    ''' Implements the Control members for this unit. The fields below hold three kinds of state:
    ''' the command buffer, the receive state machine shared by ReceiveData and WaitForResponse, and
    ''' the motion and iris flags that ManualControl encodes. They persist between calls, so flags
    ''' set by one command are still set for the next.
    ''' </summary>
    Public Class FV_MIC_412
        Implements Control


        ''' <summary>
        ''' Command payload being built. Send takes it ByVal and frames its own copy, so after a
        ''' call this field still holds the unframed payload. The EEPROM retry loops rely on this
        ''' when they resend without rebuilding.
        ''' </summary>
        Private Data As String
        Private HexSpeed As String
        ''' <summary>
        ''' Motion and iris flags read by ManualControl. Each movement method sets only its own pair
        ''' and leaves the others untouched, so Up followed by Right keeps tilt on while adding pan.
        ''' StopMic is what clears the enable flags.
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
        ''' Starts True so that no iris open or close bit is sent until IrisOpen or IrisClose clears
        ''' it; StopMic sets it back to True.
        ''' </summary>
        Private StopIris As Boolean = True
        Private FocusOn As Boolean
        ''' <summary>
        ''' Characters of the reply or boot line currently being received. A reply starts with the
        ''' LF at position 1, so its header fields sit at positions 2 to 6, and the payload parsing
        ''' in the methods below begins at position 8.
        ''' </summary>
        Private Response As String
        ''' <summary>
        ''' Last byte seen by ReceiveData. It is used to spot the byte that follows an LF and to
        ''' form the two-character length field.
        ''' </summary>
        Private PreviousByte As Byte
        ''' <summary>
        ''' Holds one of the MessageType constants below and selects how ReceiveData treats the next
        ''' byte.
        ''' </summary>
        Private MessageType As Byte
        ''' <summary>
        ''' Number of reply characters held so far, counting the leading LF.
        ''' </summary>
        Private ReceiveCount As Integer
        ''' <summary>
        ''' Total frame length parsed from the reply header. ReceiveData compares it with
        ''' ReceiveCount to detect the end of a reply.
        ''' </summary>
        Private ResponseLength As Integer
        ''' <summary>
        ''' Set by ReceiveData when a full reply is held and polled by WaitForResponse.
        ''' WaitForResponse clears it before it starts waiting, and every LF clears it too.
        ''' </summary>
        Private ResponseSaved As Boolean
        ''' <summary>
        ''' Selects what the next PotTest call does: 0 polls telemetry, and 1 to 9 send one command
        ''' and then fall back to 0.
        ''' </summary>
        Private PotTestControl As Integer
        Private CommsDirection As Byte = 2
        Private StartCommsSelection As Integer
        ''' <summary>
        ''' Set by CancelCommsTest and checked once per iteration by the comms test and
        ''' address-detection loops. WaitForResponse pumps events, so a cancel request can be
        ''' handled while one of those loops is running.
        ''' </summary>
        Private TestCancelled As Boolean
        Private XPos As Integer

        ''' <summary>
        ''' Highest user preset reported by MaxPreset. Most of the preset constants that follow lie
        ''' above it and are learned by the setting methods further down.
        ''' </summary>
        Private Const MaxPresetNo As Integer = 64

        ''' <summary>
        ''' States for ReceiveData. Nothing waits for a frame to start after an LF, Boot collects a
        ''' printable text line, and Reply collects a framed response.
        ''' </summary>
        Private Const MessageTypeNothing As Integer = 0
        Private Const MessageTypeBoot As Integer = 1
        Private Const MessageTypeReply As Integer = 2

        Private Const MaxSpeed As Integer = 255

        ''' <summary>
        ''' Preset numbers passed to LearnPreset or GotoPreset. Those up to 64 name positions
        ''' learned for a particular use; the larger ones are learned by the on/off and action
        ''' methods further down.
        ''' </summary>
        Private Const HOME_POSITION As Integer = 1
        Private Const WASHWIPE_PRESET As Integer = 62
        Private Const AUTO_ALARM_GOTO_PRESET As Integer = 63
        Private Const MULTI_ALARM_PRESET As Integer = 50
        Private Const FIND_END_STOPS As Integer = 98
        Private Const SHOW_STARTUP_MESS As Integer = 99
        Private Const START_UP_TEST_PRESET As Integer = 178
        Private Const MENU_ON_PRESET As Integer = 179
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
        Private Const SET_TOUR1_PRESET As Integer = 211
        Private Const SET_TOUR6_PRESET As Integer = 216
        Private Const AUTOFLIP_ON_PRESET As Integer = 217
        Private Const AUTOFLIP_OFF_PRESET As Integer = 218
        Private Const WASHWIPE_ON_PRESET As Integer = 219
        Private Const WASHWIPE_OFF_PRESET As Integer = 220

        ''' <summary>
        ''' The privacy command numbers below all fall within 221 to 235, so the START and END
        ''' values bound the same numbers as the individual commands.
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
        Private Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Private Const CAMERA_COMMAND_PRESET10 As Integer = 250
        Private Const CAMERA_RECALIBRATE_PRESET As Integer = 251
        Private Const RESET_PRESETS_PRESET As Integer = 255

        ' MIC Settings bits
        Private Const GET_MIC_SETTINGS_AUTO_IRIS As Integer = 1
        ''' <summary>
        ''' Bit masks for the first status byte that GetMicStatus reads at response positions 8 and
        ''' 9.
        ''' </summary>
        Private Const GET_MIC_SETTINGS_AUTO_FOCUS As Integer = 2
        Private Const GET_MIC_SETTINGS_PTZ_SCALE As Integer = 4
        Private Const GET_MIC_SETTINGS_PAN_REVERSE As Integer = 8
        Private Const GET_MIC_SETTINGS_TILT_REVERSE As Integer = 16
        Private Const GET_MIC_SETTINGS_IMAGE_FLIP As Integer = 32
        Private Const GET_MIC_SETTINGS_WASHWIPE As Integer = 64
        Private Const GET_MIC_SETTINGS_AUTO_ALARM As Integer = 128

        ''' <summary>
        ''' Masks for the second status byte at positions 10 and 11. The values repeat those above
        ''' because they test a different byte.
        ''' </summary>
        Private Const GET_MIC_SETTINGS_MULTI_ALARM As Integer = 1
        Private Const GET_MIC_SETTINGS_PHOTOCELL As Integer = 2
        Private Const GET_MIC_SETTINGS_CAMERA_PWR_ON As Integer = 4
        Private Const GET_MIC_SETTINGS_DIGITAL_ZOOM As Integer = 8
        Private Const GET_MIC_SETTINGS_AUTOFLIP As Integer = 16
        Private Const GET_MIC_SETTINGS_AUTO_IR As Integer = 32
        Private Const GET_MIC_SETTINGS_AUTO_LOWLIGHT As Integer = 64
        Private Const GET_MIC_SETTINGS_AUTOHOME As Integer = 128

        ''' <summary>
        ''' Mask for the byte at positions 12 and 13. GetMicStatus tests it only when the auto-home
        ''' bit is set.
        ''' </summary>
        Private Const GET_MIC_SETTINGS_HOME_TO_PRESET As Integer = 1

        ''' <summary>
        ''' Speed percentages last given to the movement methods; ManualControl converts them with
        ''' ScaleSpeed. PotTest declares locals with the same names, which hide these fields inside
        ''' that method.
        ''' </summary>
        Private PanSpeed As Integer
        Private TiltSpeed As Integer


        ''' <summary>
        ''' Stores the current position as preset 1 by sending the learn command for HOME_POSITION.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition

            LearnPreset(HOME_POSITION)

        End Sub


        ''' <summary>
        ''' Requests the current position with the O command and decodes three 3-digit hex fields
        ''' from the reply. Tilt is read from positions 11 to 13, pan from 14 to 16 and zoom from 17
        ''' to 19, so a pan field of 1F4 gives 500. If no reply arrives, or in two-wire mode where
        ''' WaitForResponse returns False, the returned value is left unset.
        ''' </summary>
        Public Function GetPosition() As MICPosition Implements Control.GetPosition

            Data = "O"
            Send(Data)

            ' The wait limit here is the constant 250, used as milliseconds.
            If WaitForResponse(CAMERA_COMMAND_PRESET10) Then
                GetPosition.PanPos = Val("&H" & Mid(Response, 14, 3))
                GetPosition.TiltPos = Val("&H" & Mid(Response, 11, 3))
                GetPosition.ZoomPos = Val("&H" & Mid(Response, 17, 3))
            End If

        End Function

        ''' <summary>
        ''' Sends N followed by pan, tilt and zoom as three-character fields and a 000 trailer. Each
        ''' field is the three characters that start at the second character of IntToHex's text. The
        ''' send order is pan, tilt, zoom, while GetPosition's reply puts tilt before pan.
        ''' </summary>
        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

            Data = "N" & Mid(IntToHex(NewPosition.PanPos), 2, 3)
            Data = Data & Mid(IntToHex(NewPosition.TiltPos), 2, 3)
            Data = Data & Mid(IntToHex(NewPosition.ZoomPos), 2, 3) & "000"
            Send(Data)
            ' Waits up to 250 ms, the value of CAMERA_COMMAND_PRESET10, and ignores the outcome.
            WaitForResponse(CAMERA_COMMAND_PRESET10)

        End Sub

        ''' <summary>
        ''' Performs one step of the motor test for each call, with PotTestControl choosing the
        ''' action. Case 0 reads telemetry and updates the running statistics kept on Camset. Cases
        ''' 1 to 9 issue one movement or preset command and reset PotTestControl to 0, so the next
        ''' call goes back to polling.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest
            Dim PanPos As Integer
            Dim PanPWM As Integer
            ' These locals hide the class PanSpeed and TiltSpeed fields, so the speeds decoded
            ' here do not change what ManualControl sends.
            Dim PanSpeed As Integer
            Dim TiltPos As Integer
            Dim TiltPWM As Integer
            Dim TiltSpeed As Integer
            Dim PSULevel As Single
            Dim PSUADC As Integer

            Select Case PotTestControl
                Case 0
                    Data = "t"
                    Send(Data)
                    ' The t reply carries 4-digit hex fields. Pan speed is at position 12, pan PWM
                    ' at 16, pan position at 20, tilt speed at 28, tilt PWM at 32, tilt position
                    ' at 36 and the supply reading at 40.
                    If WaitForResponse(CAMERA_COMMAND_PRESET10) = True Then
                        PanPos = Val("&H" & Mid(Response, 20, 4))
                        TiltPos = Val("&H" & Mid(Response, 36, 4))

                        PSUADC = Val("&H" & Mid(Response, 40, 4))
                        ' The supply reading is scaled by a factor chosen by the control-card
                        ' radio. With the 6E card, a raw 0258 (600) becomes 600 * 2 / 100 = 12,
                        ' shown as 12.00 V.
                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
                            PSULevel = PSUADC * 2 / 100
                        Else
                            PSULevel = PSUADC * 0.04981
                        End If

                        PanPWM = Val("&H" & Mid(Response, 16, 4))
                        TiltPWM = Val("&H" & Mid(Response, 32, 4))

                        PanSpeed = Val("&H" & Mid(Response, 12, 4))
                        TiltSpeed = Val("&H" & Mid(Response, 28, 4))

                        ' The running minimum and maximum PWM values live on Camset, so they
                        ' accumulate across calls until they are reset there.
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

                        ' PotTestReading and PWMCount both advance once per good reading. The
                        ' average is the running total divided by PWMCount; for example, a pan
                        ' total of 300 over 3 readings gives 100.
                        Camset.PotTestReading += 1

                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += PanPWM
                        Camset.TiltPWMTotal += TiltPWM

                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount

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
                        MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") & " V"

                        ' The reading is logged to XML indexed by PWMCount and plotted against
                        ' PotTestReading, using the same values that the labels above show.
                        MotorTestMain.WritePotTestToXML(Camset.PWMCount, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                        MotorTestMain.PlotGraph(Camset.PotTestReading, PanPos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

                    Else
                        ' When no reply arrives, the step pauses for one second and clears any
                        ' partial reply, so the next call starts fresh.
                        Camset.Delay(1000)
                        Response = ""
                    End If

                ' Cases 1 to 4 move at the speed set on the motor-test track bar. ManualControl
                ' keeps earlier movement flags, so a direction continues until case 5 calls
                ' StopMic.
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
                ' Cases 6 to 9 learn or recall presets 1 and 2.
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
        ''' Feeds one received byte into the frame state machine. An LF ends any current line or
        ''' reply and resets the state. The byte after the LF decides the type: a CR starts a boot
        ''' text line, and anything else starts a reply. A reply is complete when its character
        ''' count reaches the length in its header, which sets ResponseSaved for WaitForResponse.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim X As Integer
            Dim StartPos As Integer
            Dim ID As String
            Dim PresetNo As Integer
            Dim XTemp

            StartPos = 0
            ID = ""

            ' Every byte is passed to Communications.Receive as hex before any parsing.
            Communications.Receive(CharToHex(Receive))

            ' An LF closes the current frame. CheckCS expects a reply's last character to be its
            ' XOR plus 128. For frames whose other characters are plain ASCII, a valid checksum
            ' byte is therefore 128 or above and cannot be mistaken for this LF.
            If Receive = 10 Then

                If MessageType = MessageTypeBoot Then
                    ' A boot line containing ID is: carries the unit's address in the three
                    ' characters after the colon, and only digits are kept. So ID is:012 gives
                    ' 012, and ID is: 12 gives 12 because the space is skipped.
                    StartPos = InStr(Response, "ID is:")
                    If StartPos > 0 Then

                        For X = 1 To 3

                            If Mid(Response, StartPos + 5 + X, 1) Like "[0-9]" Then
                                ID = ID & Mid(Response, StartPos + 5 + X, 1)
                            End If
                        Next

                        ' Finding the ID line clears the boot text shown so far and copies the ID
                        ' into CurrentAddress, which Send uses as the target address.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = ID
                    End If
                    ' Every completed boot line is appended to the boot text, including the ID
                    ' line.
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbCrLf

                End If

                ' Reset after every LF. A reply that is not complete before the next LF is
                ' discarded, so WaitForResponse times out on it.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If

            ' After an LF, a CR marks a boot line and is not stored. Any other byte starts a
            ' reply, with the LF and this byte as its first two characters and ReceiveCount set to
            ' 2. Exit Sub stops this byte from being counted a second time below.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then

                If Receive = 13 Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                    Exit Sub
                End If

                MessageType = MessageTypeReply
                Response = Chr(PreviousByte) & Chr(Receive)
                ReceiveCount = 2
                Exit Sub
            End If

            If MessageType = MessageTypeBoot Then

                ' Boot lines keep only characters with codes 32 to 127, but ReceiveCount still
                ' counts every byte.
                If Receive >= 32 And Receive <= 127 Then
                    Response = Response & Chr(Receive)
                End If

                ReceiveCount += 1
            End If

            If MessageType = MessageTypeReply Then

                Response = Response & Chr(Receive)
                ReceiveCount += 1

                ' Characters 4 and 5 form the hex length of the whole frame; for example, 0A gives
                ' 10. This matches the length field that Send builds for outgoing frames.
                If ReceiveCount = 5 Then
                    ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                End If

                ' When the count reaches the declared length, the reply is marked complete and its
                ' characters are shown in hex on the receive status label.
                If ReceiveCount = ResponseLength Then
                    ResponseSaved = True
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For X = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, X, 1))) & ","
                    Next
                End If
            End If

            PreviousByte = Receive

        End Sub


        ''' <summary>
        ''' Checks a received frame. It XORs every character except the last and expects the last
        ''' character's code to equal that value plus 128, the same rule Send uses when it appends
        ''' its checksum. For example, a body whose XOR is 5 needs a final character with code 133.
        ''' </summary>
        Public Function CheckCS(ByVal Command As String) As Boolean
            Dim X As Byte
            Dim Y As Byte

            For X = 1 To Len(Command) - 1
                Y = Y Xor Asc(Mid(Command, X, 1))
            Next

            If Y + 128 = Asc(Mid(Command, Len(Command), 1)) Then
                CheckCS = True
            Else
                CheckCS = False
            End If

        End Function

        ''' <summary>
        ''' Waits for the reply to a Send. Outside two-wire mode it clears Response and
        ''' ResponseSaved, then pumps UI events until ReceiveData marks a reply complete or WaitmS
        ''' milliseconds pass, and returns the flag. Because of the clearing, it must be called
        ''' after the Send it belongs to. In two-wire mode it only pauses 50 ms and leaves the
        ''' result False, so callers that parse only on True skip parsing there.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer) As Boolean
            Dim Now As Double
            Dim X As Integer

            If CamsetSettings.TwoWire.Checked = False Then
                ResponseSaved = False
                Response = ""
                Now = VB.Timer

                ' VB.Timer counts seconds since midnight. Adding 86400 and taking Mod 86400 keeps
                ' the elapsed time correct across midnight; for example, a start of 86399.9 and a
                ' current value of 0.1 give 0.2 seconds.
                Do Until ResponseSaved = True Or ((VB.Timer - Now + 86400) Mod 86400) >= (WaitmS / 1000)
                    Application.DoEvents()
                Loop

                WaitForResponse = ResponseSaved
            Else
                Now = VB.Timer
                Do Until ((VB.Timer - Now + 86400) Mod 86400) >= 0.05
                    Application.DoEvents()
                Loop
            End If

        End Function


        ''' <summary>
        ''' Sets the action for the next PotTest call. Values outside 0 to 9 match no case there, so
        ''' PotTest does nothing until the value is changed.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Universal_Camset.Control.SetPotTestControl
            PotTestControl = Control
        End Sub

        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            MaxPreset = MaxPresetNo
        End Function

        ''' <summary>
        ''' Recalls a preset by sending L with the preset number in hex. In two-wire mode it skips
        ''' the wait entirely.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = "L" & CharToHex(Preset)
            Send(Data)
            If CamsetSettings.TwoWire.Checked = False Then
                WaitForResponse(Camset.DefaultWait)
            End If


        End Sub


        ''' <summary>
        ''' Sends M with the preset number in hex. Besides storing user presets, the setting methods
        ''' below pass reserved numbers through here; for example, PanReverseOn sends M with 194.
        ''' Two-wire mode skips the reply wait, as in GotoPreset.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

            Data = "M" & CharToHex(Preset)
            Send(Data)
            If CamsetSettings.TwoWire.Checked = False Then
                WaitForResponse(Camset.DefaultWait)
            End If

        End Sub


        ''' <summary>
        ''' Builds the G command from the sticky motion flags and the quick-start form. The first
        ''' byte holds the pan, tilt, zoom and focus bits. The second holds auto pan, zoom speed and
        ''' iris bits. The third holds the focus, digital zoom, iris, IR, washer, wiper and scale
        ''' bits. Pan and tilt speeds follow. For example, Right at 100 with nothing else set gives
        ''' a first byte of 3, a pan speed of 255 and a tilt speed of 00.
        ''' </summary>
        Public Sub ManualControl()
            Dim ByteOne, ByteTwo, ByteThree As Integer


            Data = "G"
            ByteOne = 0

            ' Each movement has an enable bit and a direction bit: pan uses 2 and 1 (right), tilt
            ' 8 and 4 (down), zoom 32 and 16 (out), and focus 128 and 64 (far). A direction bit is
            ' still sent when its enable bit is clear, so after Right and then StopMic this byte
            ' is 1.
            If PanRight = True Then
                ByteOne += 1
            End If

            If PanOn = True Then
                ByteOne += 2
            End If

            If TiltDown = True Then
                ByteOne += 4
            End If

            If TiltOn = True Then
                ByteOne += 8
            End If

            If ZoomOutBit = True Then
                ByteOne += 16
            End If

            If ZoomOn = True Then
                ByteOne += 32
            End If

            If FocusFarBit = True Then
                ByteOne += 64
            End If

            If FocusOn = True Then
                ByteOne += 128
            End If

            Data = Data & CharToHex(ByteOne)
            ByteTwo = 0

            If AuxQuickStart.AutoPanCheck.Checked = True Then
                ByteTwo += 1
            End If

            ' The 2 bit is set when slow zoom is not checked.
            If AuxQuickStart.SlowZoomCheck.Checked = False Then
                ByteTwo += 2
            End If

            ' With the auto iris radio checked, both iris bits (48) are sent. Otherwise 16 or 32
            ' is sent while an iris move is active, chosen by CloseIris, and neither is sent once
            ' StopIris is set.
            If AuxQuickStart.AutoIrisRadio.Checked = True Then
                ByteTwo += 16 + 32
            Else
                If StopIris = False Then
                    If CloseIris = True Then
                        ByteTwo += 16
                    Else
                        ByteTwo += 32
                    End If
                End If
            End If

            Data = Data & CharToHex(ByteTwo)
            ByteThree = 0

            If AuxQuickStart.ManualFocusRadio.Checked = True Then
                ByteThree += 1
            End If

            If AuxQuickStart.DZCheck.Checked = True Then
                ByteThree += 2
            End If

            If AuxQuickStart.ManualIrisRadio.Checked = True Then
                ByteThree += 4
            End If

            ' IR sets two bits at once, 8 and 16, giving 24.
            If AuxQuickStart.IRCheck.Checked = True Then
                ByteThree += 16 + 8
            End If

            If AuxQuickStart.WasherCheck.Checked = True Then
                ByteThree += 32
            End If

            If AuxQuickStart.WiperCheck.Checked = True Then
                ByteThree += 64
            End If

            If AuxQuickStart.PTZScaleCheck.Checked = True Then
                ByteThree += 128
            End If


            Data = Data & CharToHex(ByteThree)


            ' A speed is sent only for an axis that is moving. A stopped axis gets 00 whatever
            ' speed is stored for it.
            If PanOn = True Then
                Data = Data & CharToHex(ScaleSpeed(PanSpeed))
            Else
                Data = Data & "00"
            End If

            If TiltOn = True Then
                Data = Data & CharToHex(ScaleSpeed(TiltSpeed))
            Else
                Data = Data & "00"
            End If

            Send(Data)
            If CamsetSettings.TwoWire.Checked = False Then
                WaitForResponse(Camset.DefaultWait)
            End If


        End Sub

        ''' <summary>
        ''' Converts a percentage to the range 1 to 255. For example, 100 gives 255, 0 is raised to
        ''' 1, and 120 gives 306, which is capped at 255.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            ScaleSpeed = CInt(2.55 * SpeedPercent)
            If ScaleSpeed < 1 Then
                ScaleSpeed = 1
            End If

            If ScaleSpeed > 255 Then
                ScaleSpeed = 255
            End If

        End Function

        ''' <summary>
        ''' Frames and transmits a payload. The frame is LF, the current address in hex, the frame
        ''' length, one mode digit, the payload, and a checksum character equal to the XOR of
        ''' everything before it plus 128. The length is the payload length plus 7, counting the LF,
        ''' the address and length fields, the mode digit and the checksum, with the hex fields two
        ''' characters wide as ReceiveData reads them. For example, payload L01 gives length 10.
        ''' </summary>
        Public Sub Send(ByVal Data As String)
            Dim CheckSum As Integer
            Dim HexAddress As String
            Dim HexLength As String
            Dim x As Integer
            Dim Mode As Integer


            ' Val of a non-numeric address text gives 0, so the frame then goes to address 0.
            HexAddress = CharToHex(Val(Camset.CurrentAddress.Text))

            HexLength = CharToHex(Len(Data) + 7)

            ' The wiring radios are tested in order, and a later match replaces an earlier one.
            ' With none checked, the mode digit is 0.
            If CamsetSettings.FourWire.Checked = True Then
                Mode = 6
            End If

            If CamsetSettings.HalfDuplex.Checked = True Then
                Mode = 4
            End If

            If CamsetSettings.TwoWire.Checked = True Then
                Mode = 2
            End If

            Data = Chr(10) & HexAddress & HexLength & Format(Mode) & Data

            CheckSum = 0

            ' The checksum XOR covers the LF and the header as well as the payload.
            For x = 1 To Len(Data)
                CheckSum = CheckSum Xor Asc(Mid(Data, x, 1))
            Next

            Data = Data & Chr(CheckSum + 128)

            Communications.Transmit(Data)


        End Sub


        ''' <summary>
        ''' Sets tilt moving upward at Speed percent and resends the full control state. Pan, zoom
        ''' and focus flags set earlier stay as they were; Down differs only in the direction flag.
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
        ''' Pan counterpart of Up and Down. The direction flag is the only difference between Left
        ''' and Right.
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
        ''' Clears the pan, tilt, zoom and focus enable flags and stops iris driving, then resends,
        ''' which also zeroes both speed bytes. Direction flags and stored speeds are kept for the
        ''' next move.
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
        ''' Zoom and focus moves carry no speed byte; they only set their enable and direction bits.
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
        ''' IrisOpen and IrisClose change the frame only when the auto iris radio is off, because
        ''' ManualControl sends both iris bits whenever that radio is checked.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            ' Only use this command with manual iris
            StopIris = False
            CloseIris = False
            ManualControl()
        End Sub

        Public Sub IrisClose() Implements Control.IrisClose

            ' Only use this command with manual iris
            StopIris = False
            CloseIris = True
            ManualControl()

        End Sub

        ''' <summary>
        ''' AutoIris through AutoPan change no fields. They resend the control frame so that the
        ''' current state of the quick-start radios and checkboxes reaches the unit.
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
        ''' Each on/off setting from here down learns one reserved preset number through
        ''' LearnPreset. It therefore shares LearnPreset's two-wire handling and reply wait.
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
        ''' Camera power on and off send an r command carrying a fixed hex string and do not wait
        ''' for a reply.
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
        ''' Reads six sensor values with commands ~00 to ~05, sending one request and waiting once
        ''' per value. Each 4-digit hex field at position 8 is divided by 10, and temperatures also
        ''' have 40 subtracted. So 0258 (600) reads as 20 for a temperature, and 01F4 (500) reads as
        ''' 50 for humidity. A value that gets no reply leaves its label unchanged.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim X As Byte
            For X = 0 To 5
                ' Hex(X) gives one digit for 0 to 5, so the 0 before it completes the
                ' two-character index.
                Data = "~0" & Hex(X)
                Send(Data)

                If WaitForResponse(Camset.DefaultWait) = True Then
                    Select Case X
                        Case 0
                            TemperatureTimers.CurrentTempLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10 - 40
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10 - 40
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Val("&H" & Mid(Response, 8, 4)) / 10 - 40
                        Case 3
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
        ''' Reads seven counters with ~07 to ~0D. Hex gives A to D for 10 to 13, so the index stays
        ''' two characters. Index 6 is not read here; ClearStatistics sends it.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim X As Byte
            For X = 7 To 13
                Data = "~0" & Hex(X)
                Send(Data)

                If WaitForResponse(Camset.DefaultWait) = True Then
                    Select Case X
                        Case 7
                            ' Positions 8 to 11 hold a count that is split by 7 into the W and D
                            ' labels; for example, 0010 (16) gives 02 and 02. Hours, minutes and
                            ' seconds follow as 2-digit hex fields at 12, 14 and 16, and the 0#
                            ' format pads each to two digits.
                            TemperatureTimers.SinceBuiltW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.OnTourD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 9
                            TemperatureTimers.PanningW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.PanningD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.TiltingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.StationaryD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 12
                            TemperatureTimers.WipingW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.WipingD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                        Case 13
                            TemperatureTimers.IRW.Text = Format(Val("&H" & Mid(Response, 8, 4)) \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(Val("&H" & Mid(Response, 8, 4)) Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 12, 2)), "0#")
                            TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 14, 2)), "0#")
                            TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 16, 2)), "0#")
                    End Select
                End If
            Next

        End Sub
        ''' <summary>
        ''' Sends ~06 without waiting, so any reply is not read.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics

            Data = "~06"
            Send(Data)

        End Sub


        ''' <summary>
        ''' Sends [00 followed by each serial character's code in hex, so 12 becomes 3132. Only
        ''' digits are accepted: the first other character shows an error and nothing is sent. An
        ''' empty serial sends [00 alone.
        ''' </summary>
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
            Dim X As Byte
            Data = "[00"
            For X = 1 To Len(Serial)
                If Mid(Serial, X, 1) Like "[0-9]" Then
                    Data = Data & Hex(Asc(Mid(Serial, X, 1)))
                Else
                    MsgBox("Invalid Serial Number", 0, "Error")
                    Exit Sub
                End If
            Next
            Send(Data)

        End Sub

        ''' <summary>
        ''' Requests the serial with [01 and rebuilds it from nine hex pairs starting at position 8,
        ''' turning each pair back into a character; for example, 31 gives 1. The text box is
        ''' cleared first, so it stays empty if no reply arrives.
        ''' </summary>
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
            Dim Count As Byte
            SettingsSerialNumber.SerialNoText.Text = Nothing

            Data = "[01"
            Send(Data)

            If WaitForResponse(Camset.DefaultWait) Then

                For Count = 0 To 8
                    SettingsSerialNumber.SerialNoText.AppendText(Chr(Val("&H" & Mid(Response, 8 + (Count * 2), 2))))
                Next
            End If
        End Sub
        ''' <summary>
        ''' Multi-alarm positions are consecutive presets starting at 50, so alarm 1 learns 50 and
        ''' alarm 8 learns 57.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub
        ''' <summary>
        ''' Shutter and gain limits are sent as - commands with sub-codes 01 and 02 plus the value.
        ''' Each waits for a reply even in two-wire mode, where the wait is the 50 ms pause.
        ''' </summary>
        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
            Data = "-01" & CharToHex(ShutterSpeed)
            Send(Data)
            WaitForResponse(Camset.DefaultWait)

        End Sub
        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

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
        Public Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)

        End Sub

        Public Sub ShowBootMessage() Implements Control.ShowBootMessage

            LearnPreset(SHOW_STARTUP_MESS)

        End Sub
        ''' <summary>
        ''' Sends the caller's relay byte with u and waits for a reply, which is not inspected.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

            Data = "u" & CharToHex(RelayData)
            Send(Data)
            WaitForResponse(Camset.DefaultWait)

        End Sub
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow

            Data = "r8101041901FF"
            Send(Data)

            WaitForResponse(Camset.DefaultWait)

        End Sub
        ''' <summary>
        ''' Sends ! with the inactivity and period values. GetMicStatus fills the same two lens text
        ''' boxes from positions 22 to 25.
        ''' </summary>
        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

            Data = "!" & CharToHex(Inactivity) & CharToHex(Period)

            Send(Data)

            WaitForResponse(Camset.DefaultWait)

        End Sub
        ''' <summary>
        ''' The soft-stop and non-dwell corners are each learned as two reserved presets, top-left
        ''' and bottom-right.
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
        ''' The privacy methods from here learn numbers in the 221 to 235 block. PrivacyCommand
        ''' below sends raw bytes instead.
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
        ''' Sends A with two raw bytes and waits for a reply, which is not inspected.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

            ' Nice and simple, just send the two bytes of data

            Data = "A" & CharToHex(Byte1) & CharToHex(Byte2)

            Send(Data)

            WaitForResponse(Camset.DefaultWait)

        End Sub
        ''' <summary>
        ''' Builds a y caption command from the caption type, row and column, colour code, and one
        ''' code per character padded to 21 codes. Row is 00, 05 or 0A hex for top, centre and
        ''' bottom. Column is 0 at left, 12 minus half the length at centre, and 24 minus the length
        ''' at right, so GATE gives columns 10 and 20. The command is sent without waiting.
        ''' </summary>
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
            Dim Byte34 As String = "0000"
            Dim Byte6 As String = "00"
            Dim Byte78 As String
            Dim Byte5 As String
            Dim X As Byte
            Dim CapChars As String
            Dim HexChar As String
            Dim CentreString As String
            Dim RightString As String

            Byte5 = CharToHex(CaptionType)
            CentreString = CharToHex(12 - (Len(Caption) / 2))
            RightString = CharToHex(24 - Len(Caption))

            ' The location and colour radios are tested in sequence, and the last checked one
            ' wins. With none checked, the defaults 0000 and 00 are used.
            If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True Then
                Byte34 = "0000"
            End If
            If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True Then
                Byte34 = "00" & CentreString
            End If
            If SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Then
                Byte34 = "00" & RightString
            End If
            If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True Then
                Byte34 = "0500"
            End If
            If SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True Then
                Byte34 = "05" & CentreString
            End If
            If SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Then
                Byte34 = "05" & RightString
            End If
            If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Then
                Byte34 = "0A00"
            End If
            If SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Then
                Byte34 = "0A" & CentreString
            End If
            If SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then
                Byte34 = "0A" & RightString
            End If

            If SettingsCaptions.CaptionColourWhiteRadio.Checked = True Then
                Byte6 = "00"
            End If
            If SettingsCaptions.CaptionColourYellowRadio.Checked = True Then
                Byte6 = "01"
            End If
            If SettingsCaptions.CaptionColourPurpleRadio.Checked = True Then
                Byte6 = "02"
            End If
            If SettingsCaptions.CaptionColourRedRadio.Checked = True Then
                Byte6 = "03"
            End If
            If SettingsCaptions.CaptionColourCyanRadio.Checked = True Then
                Byte6 = "04"
            End If
            If SettingsCaptions.CaptionColourGreenRadio.Checked = True Then
                Byte6 = "05"
            End If
            If SettingsCaptions.CaptionColourBlueRadio.Checked = True Then
                Byte6 = "06"
            End If

            CapChars = Nothing

            For X = 1 To Len(Caption)
                ' Letters matching [A-Z] map to 0 for A and one higher for each later letter.
                If Mid(Caption, X, 1) Like "[A-Z]" Then
                    HexChar = CharToHex(Asc(Mid(Caption, X, 1)) - Asc("A"))
                Else
                    ' Digits 1 to 9 map to 30 upward, and 0 has a fixed code in the Select below.
                    If Mid(Caption, X, 1) Like "[1-9]" Then
                        HexChar = CharToHex(Asc(Mid(Caption, X, 1)) - Asc("1") + 30)
                    Else
                        Select Case Mid(Caption, X, 1)
                            Case "0"
                                HexChar = "27"
                            Case " "
                                HexChar = "1B"
                            Case "-"
                                HexChar = "4F"
                            Case "/"
                                HexChar = "4E"
                            Case "."
                                HexChar = "4C"
                            Case ","
                                HexChar = "4D"
                            Case ":"
                                HexChar = "4A"
                            Case "'"
                                HexChar = "4B"
                            Case "?"
                                HexChar = "1C"
                            Case "!"
                                HexChar = "1D"
                            Case "&"
                                HexChar = "1A"
                            ' Any character not matched above is sent with the same code as a
                            ' space.
                            Case Else
                                HexChar = "1B"
                        End Select
                    End If
                End If

                CapChars = CapChars & HexChar
            Next

            ' With n characters the loop runs from n to 20 and adds 21 - n space codes, so
            ' captions of up to 21 characters come out as 21 codes; GATE gets 17 pads. A longer
            ' caption gets no padding and is sent at its full length.
            For X = Len(CapChars) / 2 To 20
                CapChars = CapChars & "1B"
            Next

            Data = "y" & Byte5 & Byte34 & Byte6 & CapChars


            Send(Data)


        End Sub
        ''' <summary>
        ''' The caption toggles and the comms toggle send q with a fixed code and do not wait.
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
        ''' Sends B with the sector number and its start and end values, without waiting.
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
        Public Sub DisplayMenu() Implements Control.DisplayMenu

            LearnPreset(MENU_ON_PRESET)

        End Sub
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis

            LearnPreset(START_UP_TEST_PRESET)

        End Sub
        ''' <summary>
        ''' Sends Y Reps times. A reply with a good checksum counts as a pass, a bad checksum or
        ''' partial reply as a fail, and no data at all as a time-out. The totals are rewritten on
        ''' the results box after each attempt, and CancelCommsTest skips any attempts still to
        ''' come.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim x As Integer
            Dim Fails As Integer = 0
            Dim Passes As Integer
            Dim TimeOuts As Integer = 0
            Dim Counter As Integer
            Dim ChecksumPos As Integer

            Passes = 0
            Counter = 9

            TestCancelled = False

            For x = 1 To Reps
                If Not TestCancelled Then
                    Data = "Y"
                    Send(Data)

                    If WaitForResponse(Camset.DefaultWait) = True Then
                        If CheckCS(Response) = True Then
                            Passes += 1
                        Else
                            Fails += 1
                        End If
                    Else
                        If Len(Response) <> 0 Then
                            Fails += 1
                        Else
                            TimeOuts += 1
                        End If
                    End If
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(x, "") & vbCrLf
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(Passes, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(Fails, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOuts, ""))

                End If
            Next
        End Sub

        ''' <summary>
        ''' Uses the same counting as TestMicComms with a fixed G frame, except that a valid reply
        ''' with H at position 8 counts as a time-out.
        ''' </summary>
        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
            Dim x As Integer
            Dim Fails As Integer = 0
            Dim Passes As Integer
            Dim TimeOuts As Integer = 0
            Dim Counter As Integer
            Dim ChecksumPos As Integer

            Passes = 0
            Counter = 9

            TestCancelled = False

            For x = 1 To Reps
                If Not TestCancelled Then
                    Data = "G3030000000"
                    Send(Data)

                    If WaitForResponse(Camset.DefaultWait) = True Then
                        If CheckCS(Response) = True Then
                            If Mid(Response, 8, 1) = "H" Then
                                TimeOuts += 1
                            Else
                                Passes += 1
                            End If
                        Else
                            Fails += 1
                        End If
                    Else
                        If Len(Response) <> 0 Then
                            Fails += 1
                        Else
                            TimeOuts += 1
                        End If
                    End If
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(x, "") & vbCrLf
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(Passes, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(Fails, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOuts, ""))

                End If
            Next
        End Sub
        ''' <summary>
        ''' Sends H with a fixed one-second wait. On a valid reply, the byte at positions 18 and 19
        ''' is shown as eight alarm states, with bit 0 as alarm 1, so 05 shows alarms 1 and 3 On.
        ''' </summary>
        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
            Dim x As Integer
            Dim Fails As Integer = 0
            Dim Passes As Integer
            Dim TimeOuts As Integer = 0
            Dim Counter As Integer
            Dim ChecksumPos As Integer
            Dim AlarmByte As Byte
            Dim Loop1 As Byte

            Passes = 0
            Counter = 20

            TestCancelled = False

            For x = 1 To Reps
                If Not TestCancelled Then
                    Data = "H"
                    Send(Data)
                    If WaitForResponse(1000) = True Then
                        If CheckCS(Response) = True Then
                            Passes += 1
                            AlarmByte = Val("&H" & Mid(Response, 18, 2))
                            CommsTesting.CommsTestResults2Text.Text = Nothing
                            For Loop1 = 0 To 7
                                If (AlarmByte And (2 ^ Loop1)) = 0 Then
                                    CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(Loop1 + 1, "") & " : Off" & vbCrLf)
                                Else
                                    CommsTesting.CommsTestResults2Text.AppendText("Alarm " & Format(Loop1 + 1, "") & " : On" & vbCrLf)
                                End If
                            Next
                        Else
                            Fails += 1
                        End If
                    Else
                        If Len(Response) <> 0 Then
                            Fails += 1
                        Else
                            TimeOuts += 1
                        End If
                    End If
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(x, "") & vbCrLf
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(Passes, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(Fails, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOuts, ""))

                End If
            Next
        End Sub
        ''' <summary>
        ''' Only sets the flag; a running loop sees it at its next iteration.
        ''' </summary>
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest
            TestCancelled = True
        End Sub
        ''' <summary>
        ''' Probes addresses 1 to 254 with Y by writing each into CurrentAddress, which Send reads.
        ''' A responding address adds ten characters from position 8 to the list. CurrentAddress is
        ''' left at the last address tried, so later commands go there until it is changed.
        ''' </summary>
        Public Sub DetectMics() Implements Control.DetectMics
            Dim x As Integer

            TestCancelled = False

            For x = 1 To 254
                If Not TestCancelled Then


                    Data = "Y"
                    Camset.CurrentAddress.Text = Format(x, "")
                    Send(Data)
                    If WaitForResponse(Camset.DefaultWait) = True Then
                        CommsTesting.CommsTestResults2Text.AppendText("Addr " & Format(x, "") & " :: " & Mid(Response, 8, 10) & vbCrLf)
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Matrix commands are l followed by a sub-code and fixed-width hex fields.
        ''' DisableMatrixAlarm uses the same l01 layout with a zero alarm.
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
        ''' Selects the tour by learning preset 211 plus the tour number minus 1, so tour 1 learns
        ''' 211. It then sends T without waiting.
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)

            Data = "T"
            Send(Data)

        End Sub


        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

        End Sub


        ''' <summary>
        ''' Selects the tour the same way, then sends the preset list in groups of eight, each
        ''' prefixed by R00, the dwell and the group index. Presets above MaxPresetNo are sent as 0:
        ''' with 20 there are groups 0 to 2, and the last one carries 17 to 20 followed by four
        ''' zeros. With 16 a third group of all zeros is still sent, because 16 \ 8 is 2. The
        ''' parameter MaxPresetNo hides the class constant of the same name.
        ''' </summary>
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
            Dim Group As Byte
            Dim Y As Byte
            Dim Preset As Byte

            LearnPreset(SET_TOUR1_PRESET + TourNumber - 1)

            For Group = 0 To MaxPresetNo \ 8
                Data = "R00"
                Data = Data & CharToHex(Dwell)
                Data = Data & CharToHex(Group)

                For Y = 1 To 8
                    Preset = Y + (Group * 8)
                    If Preset > MaxPresetNo Then
                        Preset = 0
                    End If

                    Data = Data & CharToHex(Preset)
                Next
                ' The group frames are sent back to back with no wait between them.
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
        ''' Asks for confirmation before using address 0. Values above 254 are replaced with 1, and
        ''' the settings box is updated. It then sends s with the new address twice, with a reply
        ''' wait in between. Both frames go to the address currently in CurrentAddress, because this
        ''' method does not change it. Returns False only when the zero-address prompt is cancelled.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim Answer As MsgBoxResult
            ChangeAddress = False

            If NewAddress = 0 Then
                Answer = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If Answer = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If

            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", 0, "Info")
            End If

            Data = "s" & CharToHex(NewAddress)
            Send(Data)

            WaitForResponse(Camset.DefaultWait)

            Send(Data)

            ChangeAddress = True

        End Function

        ''' <summary>
        ''' Reset and factory-default loading are W commands with fixed codes and no wait.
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
        ''' Only the toggle baud choice sends anything (q80); other baud or protocol values are
        ''' ignored.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

            If BaudRate = "Toggle 9600/4800" Then
                Data = "q80"
                Send(Data)
            End If


        End Sub
        ''' <summary>
        ''' Copies the unit's EEPROM to a text file. ^000000 returns the byte count at positions 8
        ''' to 11. The file is then overwritten with address,value lines read in blocks of up to 10
        ''' bytes, each requested with ^01, the start address and the block size; 25 bytes, for
        ''' example, are read as 10, 10 and 5. After six missed replies in a row, each followed by a
        ''' 500 ms pause, it stops with a message and keeps what was already written.
        ''' </summary>
        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
            Dim BytesToSend As Integer
            Dim Loop1 As Integer
            Dim TotalBytes As Integer
            Dim EOP As Boolean
            Dim File As StreamWriter
            Dim BytesLoaded As Integer
            Dim TimeOutCheck As Integer

            Data = "^000000"
            Send(Data)
            If WaitForResponse(Camset.DefaultWait) Then
                TotalBytes = Val("&H" & Mid(Response, 8, 4))
                BytesLoaded = 0
                EEPROMCopier.EEPROMCopierProgress.Maximum = TotalBytes
                EEPROMCopier.EEPROMCopierProgress.Value = 0
            Else
                MsgBox("Did not receive response, check comms connections", 0, "Info")
                Exit Sub
            End If
            File = New StreamWriter(Filename, False)

            TimeOutCheck = 0

            Do While TotalBytes > 0
                ' The request is rebuilt only after a success. On a retry TimeOutCheck is
                ' non-zero, so the same Data is sent again.
                If TimeOutCheck = 0 Then
                    If TotalBytes > 10 Then
                        BytesToSend = 10
                    Else
                        BytesToSend = TotalBytes
                    End If
                    Data = "^01" & IntToHex(BytesLoaded) & CharToHex(BytesToSend)
                End If

                Send(Data)

                If WaitForResponse(500) = True Then

                    For Loop1 = 0 To BytesToSend - 1
                        ' Each value is two hex characters from position 8 onward. It is written
                        ' with its address from IntToHex, the format that UploadEEPROM reads back.
                        File.WriteLine(IntToHex(BytesLoaded + Loop1) & "," & Mid(Response, (Loop1 * 2) + 8, 2))
                    Next
                    BytesLoaded += BytesToSend
                    TotalBytes -= BytesToSend
                    EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - TotalBytes
                    TimeOutCheck = 0
                Else

                    TimeOutCheck += 1
                    Camset.Delay(500)
                    If TimeOutCheck > 5 Then
                        MsgBox("Did not receive response, check comms connections", 0, "Info")
                        File.Close()
                        Exit Sub
                    End If
                End If
            Loop
            File.Close()

        End Sub
        ''' <summary>
        ''' Writes a file in DownloadEEPROM's format back to the unit. A first pass counts lines to
        ''' size the progress bar. The file is then reopened and sent in blocks of up to 10 values,
        ''' each with ^02, the start address and the count. Each line gives its address in
        ''' characters 1 to 4 and its value in characters 6 and 7.
        ''' </summary>
        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
            Dim File As StreamReader
            Dim TotalBytes As Integer
            Dim Line As String
            Dim Loop1 As Integer
            Dim LoadedData As String
            Dim EOP As Boolean
            Dim BytesLoaded As Integer
            Dim BytesToSend As Integer
            Dim TimeOutCheck As Integer

            File = New StreamReader(Filename, False)

            ' Counting stops at the first line equal to Nothing. In VB an empty string compares
            ' equal to Nothing, so a blank line also ends the count.
            Do While File.ReadLine <> Nothing
                TotalBytes += 1
            Loop

            File.Close()
            EEPROMCopier.EEPROMCopierProgress.Maximum = TotalBytes
            EEPROMCopier.EEPROMCopierProgress.Value = 0

            File = New StreamReader(Filename, False)

            BytesLoaded = 0
            TimeOutCheck = 0

            Do While TotalBytes > 0

                If TimeOutCheck = 0 Then
                    If TotalBytes > 10 Then
                        BytesToSend = 10
                    Else
                        BytesToSend = TotalBytes
                    End If

                    Data = "^02" & IntToHex(BytesLoaded) & CharToHex(BytesToSend)

                    For Loop1 = 0 To BytesToSend - 1
                        Line = File.ReadLine
                        ' Each line's address must equal its position counted from 0. A mismatch
                        ' is reported and the upload stops.
                        If (BytesLoaded + Loop1) = Val("&H" & Mid(Line, 1, 4)) Then
                            Data = Data & Mid(Line, 6, 2)
                        Else
                            MsgBox("File Contains Errors", 0, "Error")
                            File.Close()
                            Exit Sub
                        End If
                    Next

                End If

                Send(Data)

                If WaitForResponse(500) Then
                    ' A 0 at position 8 is treated as acceptance. Any other reply counts toward
                    ' the same six-failure limit as missed replies, but without the 500 ms pause,
                    ' and the same block is resent.
                    If Mid(Response, 8, 1) = "0" Then
                        BytesLoaded += BytesToSend
                        TotalBytes -= BytesToSend
                        EEPROMCopier.EEPROMCopierProgress.Value = EEPROMCopier.EEPROMCopierProgress.Maximum - TotalBytes
                        TimeOutCheck = 0
                    Else
                        TimeOutCheck += 1
                        If TimeOutCheck > 5 Then
                            MsgBox("Mic reporting errors", 0, "Info")
                            File.Close()
                            Exit Sub
                        End If
                    End If
                Else
                    TimeOutCheck += 1
                    Camset.Delay(500)
                    If TimeOutCheck > 5 Then
                        MsgBox("Did not receive response, check comms connections", 0, "Info")
                        File.Close()
                        Exit Sub
                    End If
                End If
            Loop
            File.Close()

        End Sub


        ''' <summary>
        ''' Sends + with a command byte and two data bytes and waits for a reply. The thermal
        ''' methods below differ only in these three bytes.
        ''' </summary>
        Public Sub ThermalCommand(ByVal CommandByte As Byte, ByVal DataByte1 As Byte, ByVal DataByte2 As Byte)


            Data = "+" & CharToHex(CommandByte) & CharToHex(DataByte1) & CharToHex(DataByte2)
            Send(Data)
            WaitForResponse(Camset.DefaultWait)

        End Sub
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

            ThermalCommand(&H79, &H0, &H0)

        End Sub


        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter


            ThermalCommand(&H79, &H0, &H1)

        End Sub


        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain


            ThermalCommand(&HA, &H0, &H0)

        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain

            ThermalCommand(&HA, &H0, &H1)

        End Sub


        Public Sub ThermalHighGain() Implements Control.ThermalHighGain

            ThermalCommand(&HA, &H0, &H2)

        End Sub


        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn

            ThermalCommand(&H11, &H0, &H3)

        End Sub


        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff

            ThermalCommand(&H11, &H0, &H0)

        End Sub


        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto

            ThermalCommand(&HB, &H0, &H1)

        End Sub


        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual

            ThermalCommand(&HB, &H0, &H0)

        End Sub


        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram


            ThermalCommand(&H13, &H0, &H0)

        End Sub

        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear

            ThermalCommand(&H13, &H0, &H5)

        End Sub

        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright

            ThermalCommand(&H13, &H0, &H1)

        End Sub

        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright

            ThermalCommand(&H13, &H0, &H2)

        End Sub

        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual

            ThermalCommand(&H13, &H0, &H3)

        End Sub

        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic

            ThermalCommand(&H13, &H0, &H6)

        End Sub

        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot


            ThermalCommand(&H10, &H0, &H0)

        End Sub

        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot


            ThermalCommand(&H10, &H0, &H1)

        End Sub


        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion


            ThermalCommand(&H10, &H0, &H2)

        End Sub

        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1


            ThermalCommand(&H10, &H0, &H5)

        End Sub


        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2


            ThermalCommand(&H10, &H0, &H6)

        End Sub

        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1


            ThermalCommand(&H10, &H0, &H8)

        End Sub

        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2


            ThermalCommand(&H10, &H0, &H9)

        End Sub

        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire


            ThermalCommand(&H10, &H0, &HA)

        End Sub

        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia


            ThermalCommand(&H10, &H0, &H7)

        End Sub

        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow


            ThermalCommand(&H10, &H0, &H4)

        End Sub

        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow


            ThermalCommand(&H10, &H0, &H3)

        End Sub


        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

            ' CByte raises OverflowException for contrast values outside 0 to 255.
            ThermalCommand(&H14, &H0, CByte(Contrast))

        End Sub


        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

            ' Splits a 16-bit value into high and low bytes, so 1000 sends 3 and 232. Values of
            ' 65536 or more overflow CByte on the high byte.
            ThermalCommand(&H15, CByte(Brightness \ 256), CByte(Brightness Mod 256))

        End Sub


        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

            ThermalCommand(&HC, &H0, &H0)

        End Sub


        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            ThermalCommand(&HD, CByte(FFCPeriod \ 256), CByte(FFCPeriod Mod 256))

        End Sub


        ''' <summary>
        ''' Turns typed hex pairs into a payload and passes it to Send, which adds the frame. Digits
        ''' and A-F form pairs, and any other single character separates them, so 4C,30,31 becomes
        ''' L01. A group that is not exactly two characters, such as one produced by two separators
        ''' in a row, or a value outside the accepted range, shows a message and nothing is sent.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim Loop1 As Integer
            Dim Buffer As String
            Dim Ascii As String

            Ascii = Nothing
            Data = Nothing

            For Loop1 = 1 To Len(Command)
                If IsNumeric(Mid(Command, Loop1, 1)) Or Mid(Command, Loop1, 1) Like "[A-F]" Then
                    Ascii = Ascii & Mid(Command, Loop1, 1)
                Else
                    If Len(Ascii) <> 2 Then
                        MsgBox("Incorrectly Formated Command", 0, "Info")
                        Exit Sub
                    Else
                        If (Val("&H" & Ascii) >= 21) And (Val("&H" & Ascii) <= &H7E) Then
                            Data = Data & Chr(Val("&H" & Ascii))
                            Ascii = Nothing
                        Else
                            MsgBox("Invalid Hex Values", 0, "Info")
                            Exit Sub
                        End If
                    End If
                End If
            Next

            ' The last pair has no trailing separator, so it is checked and appended here before
            ' sending.
            If Len(Ascii) <> 2 Then
                MsgBox("Incorrectly Formated Command", 0, "Info")
                Exit Sub
            Else
                If (Val("&H" & Ascii) >= 21) And (Val("&H" & Ascii) <= &H7E) Then
                    Data = Data & Chr(Val("&H" & Ascii))
                    Ascii = Nothing
                    Send(Data)
                Else
                    MsgBox("Invalid Hex Values", 0, "Info")
                    Exit Sub
                End If
            End If

        End Sub
        ''' <summary>
        ''' Sets the port to 9600 baud, odd parity, 8 data bits and 1 stop bit, and sets which
        ''' controls on the shared forms can be used with this unit.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            ' EnableListChanges stays False while the controls are changed and is set True at the
            ' end, bracketing list changes made here such as rebuilding the baud list.
            Camset.EnableListChanges = False
            Camset.SetupCommPort(9600, System.IO.Ports.Parity.Odd, 8, 1)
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

            MicSettings.MicBaudRateList.Enabled = True

            CamsetSettings.TwoWire.Enabled = True
            CamsetSettings.HalfDuplex.Enabled = True
            CamsetSettings.FourWire.Enabled = True

            AuxQuickStart.MenuButton.Enabled = False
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
            Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
            Camset.ResetMICToolStripMenuItem.Enabled = True
            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True
            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False

            Camset.CamsetBaudRateList.Enabled = True
            ' The baud list is rebuilt with 4800 and 9600 and set to 9600, matching the port
            ' setting above.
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

            DefaultLoader.LoadFactoryDefaults.Enabled = False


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
        ''' Reads the unit's settings with ] and sets the settings forms to match. A payload of two
        ''' characters or fewer is taken to mean the feature is not supported. Fields are 2-digit
        ''' hex at fixed positions: flag bytes at 8 and 10, the home target at 12, shutter at 16,
        ''' gain at 18, relay configuration at 20 and lens values at 22 and 24. The auto-home time
        ''' is a 4-digit field at 26.
        ''' </summary>
        Public Sub GetMicStatus() Implements Control.GetMicStatus
            Dim MicSetting As Byte


            Data = "]"
            Send(Data)

            If WaitForResponse(Camset.DefaultWait) Then
                ' The payload runs from position 8 to two characters before the end.
                If Len(Mid(Response, 8, Len(Response) - 9)) > 2 Then

                    ' For two-state options the matching On or Off radio is checked. The
                    ' quick-start auto iris, auto focus and scale controls are set True or False
                    ' directly.
                    MicSetting = Val("&H" & Mid(Response, 8, 2))

                    If (MicSetting And GET_MIC_SETTINGS_AUTO_IRIS) Then
                        AuxQuickStart.AutoIrisRadio.Checked = True
                    Else
                        AuxQuickStart.AutoIrisRadio.Checked = False
                    End If

                    If (MicSetting And GET_MIC_SETTINGS_AUTO_FOCUS) Then
                        AuxQuickStart.AutoFocusRadio.Checked = True
                    Else
                        AuxQuickStart.AutoFocusRadio.Checked = False
                    End If

                    If (MicSetting And GET_MIC_SETTINGS_PTZ_SCALE) Then
                        AuxQuickStart.PTZScaleCheck.Checked = True
                    Else
                        AuxQuickStart.PTZScaleCheck.Checked = False
                    End If

                    If (MicSetting And GET_MIC_SETTINGS_PAN_REVERSE) Then
                        SettingsControl.PanReverseOnRadio.Checked = True
                    Else
                        SettingsControl.PanReverseOffRadio.Checked = True
                    End If

                    If (MicSetting And GET_MIC_SETTINGS_TILT_REVERSE) Then
                        SettingsControl.TiltReverseOnRadio.Checked = True
                    Else
                        SettingsControl.TiltReverseOffRadio.Checked = True
                    End If

                    If (MicSetting And GET_MIC_SETTINGS_IMAGE_FLIP) Then
                        SettingsControl.ImageFlipOnRadio.Checked = True
                    Else
                        SettingsControl.ImageFlipOffRadio.Checked = True
                    End If

                    If (MicSetting And GET_MIC_SETTINGS_WASHWIPE) Then
                        SettingsControl.WashwipeOnRadio.Checked = True
                    Else
                        SettingsControl.WashwipeOffRadio.Checked = True
                    End If

                    If (MicSetting And GET_MIC_SETTINGS_AUTO_ALARM) Then
                        SettingsAlarm.AutoAlarmOnRadio.Checked = True
                    Else
                        SettingsAlarm.AutoAlarmOffRadio.Checked = True
                    End If


                    MicSetting = Val("&H" & Mid(Response, 10, 2))

                    If MicSetting And GET_MIC_SETTINGS_MULTI_ALARM Then
                        SettingsAlarm.MultiAlarmOnRadio.Checked = True
                    Else
                        SettingsAlarm.MultiAlarmOffRadio.Checked = True
                    End If

                    If MicSetting And GET_MIC_SETTINGS_PHOTOCELL Then
                        SettingsIRLowlight.PhotocellIROnRadio.Checked = True
                    Else
                        SettingsIRLowlight.PhotocellIROffRadio.Checked = True
                    End If

                    If MicSetting And GET_MIC_SETTINGS_CAMERA_PWR_ON Then
                        SettingsCamera.CameraPowerOnRadio.Checked = True
                    Else
                        SettingsCamera.CameraPowerOffRadio.Checked = True
                    End If

                    If MicSetting And GET_MIC_SETTINGS_DIGITAL_ZOOM Then
                        SettingsCamera.DigitalZoomOnRadio.Checked = True
                    Else
                        SettingsCamera.DigitalZoomOffRadio.Checked = True
                    End If

                    If MicSetting And GET_MIC_SETTINGS_AUTOFLIP Then
                        SettingsControl.AutoFlipOnRadio.Checked = True
                    Else
                        SettingsControl.AutoFlipOffRadio.Checked = True
                    End If

                    If MicSetting And GET_MIC_SETTINGS_AUTO_IR Then
                        SettingsIRLowlight.AutoIROnRadio.Checked = True
                    Else
                        SettingsIRLowlight.AutoIROffRadio.Checked = True
                    End If

                    If MicSetting And GET_MIC_SETTINGS_AUTO_LOWLIGHT Then
                        SettingsIRLowlight.AutoLowlightOnRadio.Checked = True
                    Else
                        SettingsIRLowlight.AutoLowlightOffRadio.Checked = True
                    End If

                    ' Auto home off takes priority over the home target. When auto home is on, bit
                    ' 1 of the byte at positions 12 and 13 chooses preset over tour.
                    If MicSetting And GET_MIC_SETTINGS_AUTOHOME Then
                        If Val("&H" & Mid(Response, 12, 2)) And GET_MIC_SETTINGS_HOME_TO_PRESET Then
                            SettingsControl.HomeToPresetRadio.Checked = True
                        Else
                            SettingsControl.HomeToTourRadio.Checked = True
                        End If
                    Else
                        SettingsControl.AutoHomeOffRadio.Checked = True
                    End If

                    ' Shutter and gain codes start at 2 for the first list entry, so 2 selects
                    ' index 0. Codes 0 and 1 blank the list text.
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

                    ' Get Relay Config

                    MicSetting = Val("&H" & Mid(Response, 20, 2))

                    ' Bits 1 and 2 choose normally-open for relays 1 and 2. Bits 4 and 8 narrow
                    ' their alarm ranges to 1-4 and 5-8.
                    If MicSetting And 1 Then
                        SettingsAlarm.Relay1NormOpenRadio.Checked = True
                    Else
                        SettingsAlarm.Relay1NormClosedRadio.Checked = True
                    End If

                    If MicSetting And 2 Then
                        SettingsAlarm.Relay2NormOpenRadio.Checked = True
                    Else
                        SettingsAlarm.Relay2NormClosedRadio.Checked = True
                    End If

                    If MicSetting And 4 Then
                        SettingsAlarm.Relay1Alarms1to4Radio.Checked = True
                    Else
                        SettingsAlarm.Relay1Alarms1to8Radio.Checked = True
                    End If

                    If MicSetting And 8 Then
                        SettingsAlarm.Relay2Alarms5to8Radio.Checked = True
                    Else
                        SettingsAlarm.Relay2Alarms1to8Radio.Checked = True

                    End If

                    ' ReArm1 is the default; bit 16 selects 5 and bit 32 selects 10. With both
                    ' bits set (48), each later assignment replaces the earlier one in the radio
                    ' group, ending on 60.
                    SettingsAlarm.ReArm1Radio.Checked = True

                    If MicSetting And 16 Then
                        SettingsAlarm.ReArm5Radio.Checked = True
                    End If
                    If MicSetting And 32 Then
                        SettingsAlarm.ReArm10Radio.Checked = True
                    End If
                    If (MicSetting And 48) = 48 Then
                        SettingsAlarm.ReArm60Radio.Checked = True
                    End If


                    ' The lens inactivity and period values are shown in decimal.
                    SettingsCamera.LensRecalInactivityText.Text = Val("&H" & Mid(Response, 22, 2))
                    SettingsCamera.LensRecalPeriodText.Text = Val("&H" & Mid(Response, 24, 2))

                    ' The 4-digit field is split into minutes and seconds, so 012C (300) gives 5
                    ' and 0.
                    SettingsControl.HomeMinutesText.Text = Val("&H" & Mid(Response, 26, 4)) \ 60
                    SettingsControl.HomeSecondsText.Text = Val("&H" & Mid(Response, 26, 4)) Mod 60

                Else
                    MsgBox("This Mic does not support this feature", 0, "Info")
                End If
            End If

        End Sub

        ''' <summary>
        ''' The auto-home target and the off setting are learned as reserved presets 204 to 206.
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

        ''' <summary>
        ''' Sends C with the preset and command numbers, the caller's hex text unchanged and FF
        ''' appended, then waits for a reply.
        ''' </summary>
        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

            Data = "C"
            Data = Data & CharToHex(PresetNumber)
            Data = Data & CharToHex(CommandNumber)
            Data = Data & CommandData
            Data = Data & "FF"
            Send(Data)

            WaitForResponse(Camset.DefaultWait)

        End Sub

        ''' <summary>
        ''' Sends E with the preset and command numbers. Returns the reply payload from position 8
        ''' up to two characters before the end, or Nothing when no reply arrives in time.
        ''' </summary>
        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

            ReadSonySetCommand = Nothing

            Data = "E"
            Data = Data & CharToHex(PresetNumber)
            Data = Data & CharToHex(CommandNumber)
            Send(Data)

            If WaitForResponse(Camset.DefaultWait) Then
                ReadSonySetCommand = Mid(Response, 8, Len(Response) - 9)
            End If

        End Function

        ''' <summary>
        ''' Recalls a camera-command preset by number through GotoPreset rather than LearnPreset,
        ''' with 1 going to 240.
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
        ''' Each privacy configuration is two PrivacyCommand frames sent in order, each waiting for
        ''' its reply before the next is sent.
        ''' </summary>
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright

            PrivacyCommand(&H50, &H1)
            PrivacyCommand(&H8, &H7)

        End Sub

        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted

            PrivacyCommand(&H50, &H3)
            PrivacyCommand(&H8, &H7)

        End Sub

        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted

            PrivacyCommand(&H50, &H2)
            PrivacyCommand(&H8, &H6)

        End Sub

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

        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter

        End Sub
        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
        End Sub
    End Class
End Module
