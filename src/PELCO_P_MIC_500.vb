' Controls a pan-tilt-zoom camera unit over a serial link by building four-byte command payloads
' that Send wraps into a framed message with an address and an XOR checksum before passing it to
' Transmit. Motion, zoom, focus and iris requests set flag and speed fields and then call
' ManualControl. ManualControl rebuilds all four payload bytes from every flag at once, so a flag
' stays in force until StopMic clears it. Most feature switches reuse a learn-preset or
' go-to-preset frame carrying a fixed number, or an aux on/off frame. ReceiveData sorts incoming
' bytes into boot text or replies in the shared Response field, and SetupForm sets which form
' controls are usable.
Option Strict Off
Option Explicit On
Imports System.Drawing.Image
Module Pelco_P_MIC_500_Module

    ''' <summary>
    ''' Implements the program's Control interface. Members with empty bodies satisfy the interface
    ''' but build and send no frame.
    ''' </summary>
    Public Class Pelco_P_MIC_500 : Implements Control
#Region "PelcoP_Commands"
        ''' <summary>
        ''' Holds the payload of the last command built. Send takes a parameter of the same name, so
        ''' the framing done inside Send does not change this field.
        ''' </summary>
        Dim Data As String 'To hold commands
        Dim HexSpeed As String
        ''' <summary>
        ''' Motion flags read by ManualControl. Each On flag says whether that function is active
        ''' and its partner bit picks the direction. They keep their values across calls until
        ''' StopMic resets the On flags.
        ''' </summary>
        Dim FocusFarBit As Boolean
        Dim ZoomOn As Boolean
        Dim ZoomOutBit As Boolean
        Dim TiltOn As Boolean
        Dim TiltDown As Boolean
        Dim PanOn As Boolean
        Dim PanRight As Boolean
        Dim CloseIris As Boolean
        ''' <summary>
        ''' Starts True so the first ManualControl frame carries no iris bits. IrisOpen and
        ''' IrisClose clear it only for the one frame they send, and their StopMic call sets it
        ''' back.
        ''' </summary>
        Dim StopIris As Boolean = True
        Dim FocusOn As Boolean
        ''' <summary>
        ''' ReceiveData fills this and WaitForResponse clears it before polling. GetTempHumidity and
        ''' GetTimers read fixed character positions from it.
        ''' </summary>
        Dim Response As String 'Received response data from mic.
        Dim PreviousByte As Byte 'Used to check the end of <CrLf>
        Dim MessageType As Byte 'Can be 0 - Non
        ' 1 - Boot up data
        ' 2 - Requested data (e.g. Pan position.
        Dim ReceiveCount As Integer
        Dim ResponseLength As Integer
        Dim ResponseSaved As Boolean
        Dim PotTestControl As Integer
        ''' <summary>
        ''' Percent values stored by the direction methods. ScaleSpeed converts them to 1-63 each
        ''' time a frame is built.
        ''' </summary>
        Dim PanSpeed As Integer
        Dim TiltSpeed As Integer
        Dim CommsDirection As Byte = 2
        Dim StartCommsSelection As Integer
        ''' <summary>
        ''' Set by CancelCommsTest and checked on each pass of the TestMicComms loop. It is reset to
        ''' False at the start of every test run.
        ''' </summary>
        Dim TestCancelled As Boolean
        Dim XPos As Integer
        Dim Aux As Char

        ''' <summary>
        ''' Top of the speed byte range. ScaleSpeed clamps to the same 63 using a literal.
        ''' </summary>
        Const MaxSpeed = 63 'MAX speed for pelco P.
        ''' <summary>
        ''' Returned by MaxPreset as the highest preset number offered.
        ''' </summary>
        Const MaxPresetNo = 15

        ''' <summary>
        ''' Values for MessageType in ReceiveData. That code uses these names alongside the literals
        ''' 1 and 2.
        ''' </summary>
        Const MessageTypeNothing = 0
        Const MessageTypeBoot = 1
        Const MessageTypeReply = 2

        ''' <summary>
        ''' Preset number learned by LearnHomePosition.
        ''' </summary>
        Const HOME_POSITION = 1

        ''' <summary>
        ''' Learned by LearnWashPos and LearnAlarmPos. MULTI_ALARM_PRESET is the base for
        ''' LearnMultiAlarmPos, so alarm 1 learns 50 and alarm 8 learns 57.
        ''' </summary>
        Const WASHWIPE_PRESET = 62
        Const AUTO_ALARM_GOTO_PRESET = 63
        Const MULTI_ALARM_PRESET = 50

        Const FIND_END_STOPS = 98
        Const SHOW_STARTUP_MESS = 99

        ''' <summary>
        ''' Feature switch numbers. Each is sent as the last byte of a learn-preset frame by its
        ''' matching method, so every value must stay within 0-255 to fit one byte.
        ''' </summary>
        Const IR_ILLUMINATION_ON_PRESET = 178
        Const IR_ILLUMINATION_OFF_PRESET = 179
        Const E_FLIP_ON_PRESET = 180
        Const E_FLIP_OFF_PRESET = 181
        Const PRIVACY_UPRIGHT_PRESET = 182
        Const PRIVACY_CANTED_PRESET = 183
        Const PRIVACY_INVERTED_PRESET = 184
        Const PRIVACY_INVERTED_IR_PRESET = 185

        Const PICTURE_FLIP_MIRROR_ON_PRESET = 188 '4000
        Const PICTURE_FLIP_MIRROR_OFF_PRESET = 189 '4000
        Const TILT_REVERSE_ON_PRESET = 190 '4000
        Const TILT_REVERSE_OFF_PRESET = 191 '4000
        Const PHOTOCELL_IR_ON_PRESET = 192 '4000
        Const PHOTOCELL_IR_OFF_PRESET = 193 '4000
        Const PAN_REVERSE_ON_PRESET = 194 '4000
        Const PAN_REVERSE_OFF_PRESET = 195 '4000
        Const AUTO_IR_ON_PRESET = 196 '4000
        Const AUTO_IR_OFF_PRESET = 197 '4000
        Const INTERMITANT_WIPE_ON_PRESET = 198 '4000
        Const INTERMITANT_WIPE_OFF_PRESET = 199 '4000
        ''' <summary>
        ''' Soft-limit and non-dwell corners are learned by SSTopLeft, SSBottomRight, NDZTopLeft and
        ''' NDZBottomRight, each with its own fixed number.
        ''' </summary>
        Const SOFTLIMIT_TOP_LEFT_PRESET = 200 '4000
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = 201 '4000
        Const NONDWELL_TOP_LEFT_PRESET = 202 '4000
        Const NONDWELL_BOTTOM_RIGHT_PRESET = 203 '4000
        ''' <summary>
        ''' SetAutoHomePreset, SetAutoHomeTour and AutoHomeOff learn these. SetAutoHomePattern has
        ''' an empty body, so 215 is never sent.
        ''' </summary>
        Const AUTOHOME_PRESET1_PRESET = 204 '4000
        Const AUTOHOME_SEQUENCE_PRESET = 205 '4000
        Const AUTOHOME_PATTERN_PRESET = 215 '4000
        Const AUTOHOME_OFF_PRESET = 206 '4000
        Const MULTI_ALARM_ON_PRESET = 207 ' 4000 style presets...
        Const MULTI_ALARM_OFF_PRESET = 208
        Const DIGITAL_ZOOM_DISABLE = 209
        Const DIGITAL_ZOOM_ENABLE = 210
        Const SET_TOUR1_PRESET = 211
        Const SET_TOUR6_PRESET = 216
        Const AUTOFLIP_ON_PRESET = 217
        Const AUTOFLIP_OFF_PRESET = 218
        Const WASHWIPE_ON_PRESET = 219
        Const WASHWIPE_OFF_PRESET = 220

        ' Privacy preset
        Const PRIVACY_PRESET_START = 221 ' we can learn 221-235
        ''' <summary>
        ''' The range 221-235 holds the privacy commands below, each learned by one Privacy method.
        ''' The value 235 is both the range end and the whole-screen mask.
        ''' </summary>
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
        Const PRIVACY_SET_CURSOR = 221

        Const AUTO_ALARM_ON_PRESET = 236
        Const AUTO_ALARM_OFF_PRESET = 237
        Const AUTO_LOWLIGHT_ON_PRESET = 238
        Const AUTO_LOWLIGHT_OFF_PRESET = 239
        ''' <summary>
        ''' CallSonySetPreset offsets from 240, so its preset 1 goes out as a go-to of 240.
        ''' SetMicComms passes the 250 of CAMERA_COMMAND_PRESET10 to Camset.Delay.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 = 240 ' CD to PD per preset.
        Const CAMERA_COMMAND_PRESET10 = 250
        Const CAMERA_RECALIBRATE_PRESET = 251
        Const RESET_PRESETS_PRESET = 255
        'three new presets:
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
        ''' <summary>
        ''' Learned by StartRecordPattern and StopRecordPattern. SetAutoHomeTime learns 43 whatever
        ''' seconds value it is given.
        ''' </summary>
        Const SEQUENCE_RECORD_PRESET = 48
        Const SEQUENCE_RECORD_STOP_PRESET = 49
        Const AUTOHOME_5M_PRESET = 43
        Const PTZ_SCALE_ON_PRESET = 86
        Const PTZ_SCALE_OFF_PRESET = 87

        ''' <summary>
        ''' Learned twice to open the multi-frame sequences in ReMapAux and ChangeAddress.
        ''' </summary>
        Const REMAP_AN_AUX = 31
        Const ADDRESS_CHANGE_PRESET = 60

        Const BAUD_2400 = 28
        Const BAUD_4800 = 41 'No longer used, FV only. replaced by 41.
        Const BAUD_9600 = 40

        ''' <summary>
        ''' Bit masks for settings flags. The three groups reuse the same bit values, so a mask only
        ''' has meaning against the status byte of its own group.
        ''' </summary>
        Const GET_MIC_SETTINGS_AUTO_IRIS = &H1
        Const GET_MIC_SETTINGS_AUTO_FOCUS = &H2
        Const GET_MIC_SETTINGS_PTZ_SCALE = &H4
        Const GET_MIC_SETTINGS_PAN_REVERSE = &H8
        Const GET_MIC_SETTINGS_TILT_REVERSE = &H10
        Const GET_MIC_SETTINGS_IMAGE_FLIP = &H20
        Const GET_MIC_SETTINGS_WASHWIPE = &H40
        Const GET_MIC_SETTINGS_AUTO_ALARM = &H80

        Const GET_MIC_SETTINGS_MULTI_ALARM = &H1
        Const GET_MIC_SETTINGS_PHOTOCELL = &H2
        Const GET_MIC_SETTINGS_CAMERA_PWR_ON = &H4
        Const GET_MIC_SETTINGS_DIGITAL_ZOOM = &H8
        Const GET_MIC_SETTINGS_AUTOFLIP = &H10
        Const GET_MIC_SETTINGS_AUTO_IR = &H20
        Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = &H40
        Const GET_MIC_SETTINGS_AUTOHOME = &H80

        Const GET_MIC_SETTINGS_HOME_TO_PRESET = &H1

#End Region
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub
        Public Function GetPosition() As MICPosition Implements Control.GetPosition
        End Function
        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
        End Sub
        ''' <summary>
        ''' Builds a frame whose second payload byte is the character w (0x77) and whose last two
        ''' bytes carry the arguments. Each Thermal method sends two of these: the first names a
        ''' setting and the second carries its value.
        ''' </summary>
        Public Sub ThermalCommand(ByVal CommandByte1 As Byte, ByVal CommandByte2 As Byte)
            Data = Chr(0) & "w" & Chr(CommandByte1) & Chr(CommandByte2)
            Send(Data, 4)
        End Sub
        Public Sub PotTest() Implements Control.PotTest
        End Sub
        ''' <summary>
        ''' Assembles the serial stream into Response one byte per call. A CR right after an LF
        ''' starts boot text. Any other byte after an LF, or a 255 with nothing open, starts a
        ''' reply. An LF ends whatever is open. Every byte is first echoed in hex to
        ''' Communications.Receive.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim AddressDigits As String
            Dim IdPosition As Integer
            IdPosition = 0
            AddressDigits = "" 'Clear reg string
            Call Communications.Receive(CharToHex(Receive))
            ' An LF closes the current line. A boot line is scanned for an ID before Response and
            ' the state are cleared.
            If Receive = 10 Then
                If MessageType = 1 Then
                    ' InStr returns 0 when the label is absent, which skips the address update.
                    IdPosition = InStr(Response, "ID is:")
                    If IdPosition > 0 Then
                        Dim Index As Integer
                        ' Checks the three characters right after the colon, IdPosition+6 to +8,
                        ' keeping only digits in order. For "ID is: 12" the space is skipped and
                        ' 12 goes to the address box.
                        For Index = 1 To 3
                            If Mid(Response, IdPosition + 5 + Index, 1) Like "[0-9]" Then
                                AddressDigits = AddressDigits + Mid(Response, IdPosition + 5 + Index, 1)
                            End If
                        Next Index
                        ' Clearing here means a line containing an ID restarts the boot text
                        ' before that line is appended below.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = AddressDigits
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text + Response + vbCrLf
                End If
                ' Runs for every LF, not only for boot text, so reply data also ends at an LF.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' PreviousByte is 10 right after an LF. The early exits below skip the update at the
            ' end of the method, so it stays 10 until the first byte of the new message is
            ' appended.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then
                If Receive = 13 Then
                    ' Boot text begins here. The CR itself is not stored and the count restarts at
                    ' 0.
                    MessageType = 1
                    ReceiveCount = 0
                    Exit Sub
                End If
                ' Any other byte after an LF opens a reply that keeps the LF as its first
                ' character, so Response already holds two characters.
                MessageType = 2
                Response = Chr(PreviousByte) & Chr(Receive)
                ReceiveCount = 2
                Exit Sub
            End If
            ' A 255 with nothing open also starts a reply. When the previous byte was an LF, the
            ' check above takes precedence.
            If MessageType = MessageTypeNothing And Receive = 255 Then
                MessageType = 2
                Response = Chr(Receive)
                Exit Sub
            End If
            If MessageType = 1 Then
                ' Boot text keeps only characters 32-127, dropping control bytes such as CR.
                If Receive >= 32 And Receive <= 127 Then Response = Response & Chr(Receive)
                ReceiveCount = ReceiveCount + 1
            End If
            If MessageType = 2 Then
                ' Replies keep every byte, including non-printable ones.
                Response = Response & Chr(Receive)
            End If
            PreviousByte = Receive
        End Sub
        ''' <summary>
        ''' Polls Response until it holds NumberOfBytes characters or WaitmS elapses. It returns
        ''' True only on an exact length match. With TwoWire checked it only pauses 50 ms, without
        ''' clearing or checking Response.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
            Dim TimeIn As Double
            Dim index As Integer
            If CamsetSettings.TwoWire.Checked = False Then
                ' Cleared first so that only bytes arriving during this wait count.
                Response = ""
                TimeIn = DateAndTime.Timer
                ' Timer counts seconds since midnight, and adding 86400 then taking Mod keeps the
                ' elapsed time correct across midnight. For example, a start of 86399.9 and a
                ' reading of 0.1 give 0.2 s. WaitmS 500 ends the loop at 0.5 s.
                Do Until Len(Response) >= NumberOfBytes Or ((DateAndTime.Timer - TimeIn + 86400) Mod 86400) >= (WaitmS / 1000)
                    ' Lets pending form events run during the busy wait.
                    Application.DoEvents()
                Loop
                ' Requires an exact match, so a 7-byte wait that collects 8 bytes ends the loop
                ' but returns False.
                If Len(Response) = NumberOfBytes Then
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    ' Writes each received character as hex followed by a comma to the status
                    ' label.
                    For index = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, index, 1))) & ","
                    Next index
                    WaitForResponse = True
                Else
                    WaitForResponse = False
                End If
            Else
                TimeIn = DateAndTime.Timer
                Do Until ((DateAndTime.Timer - TimeIn + 86400) Mod 86400) >= 0.05
                    Application.DoEvents()
                Loop
            End If
        End Function
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub
        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            MaxPreset = MaxPresetNo
        End Function
        ''' <summary>
        ''' Uses command byte 7 with the preset in the last payload byte, so the preset must fit in
        ''' one byte.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = Chr(0) & Chr(7) & Chr(0) & Chr(Preset)
            Send(Data, 4)
        End Sub
        ''' <summary>
        ''' Uses command byte 3. Many settings methods below reuse this frame with fixed numbers
        ''' instead of a stored position.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            Data = Chr(0) & Chr(3) & Chr(0) & Chr(Preset)
            Send(Data, 4)
        End Sub
        ''' <summary>
        ''' Command byte 9 sets an aux output and byte 11 (TurnOffAux) clears it. The aux number
        ''' fills the last byte.
        ''' </summary>
        Public Sub TurnOnAux(ByVal AuxNumber As Byte)
            Data = Chr(0) & Chr(9) & Chr(0) & Chr(AuxNumber)
            Send(Data, 4)
        End Sub
        Public Sub TurnOffAux(ByVal AuxNumber As Byte)
            Data = Chr(0) & Chr(11) & Chr(0) & Chr(AuxNumber)
            Send(Data, 4)
        End Sub
        ''' <summary>
        ''' Multiplies by 0.63, rounds on the Integer assignment, then clamps to 1-63. So 100 gives
        ''' 63, 50 gives 31.5 which rounds to the even 32, and 0 or 1 become 1. A moving axis never
        ''' gets speed 0.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer ' from a percent in VB to a hex value of 0-63 for pelco P
            ScaleSpeed = 0.63 * SpeedPercent
            If ScaleSpeed < 1 Then ScaleSpeed = 1
            If ScaleSpeed > 63 Then ScaleSpeed = 63
        End Function
        ''' <summary>
        ''' Frames the payload as 160, the wire address, the payload bytes, 175, then an XOR
        ''' checksum of all of those bytes. The result goes to Transmit. Any payload length is
        ''' framed as given.
        ''' </summary>
        Public Function Send(ByVal Data As String, ByVal ResponseLength As Byte) As Boolean
            Dim Byte_Counter As Integer
            Dim Checksum As Integer
            Dim Address As String
            ' Val reads leading digits only, so "12a" gives 12, and empty or non-numeric text
            ' gives 0, which takes the early exit below.
            Address = Val(Camset.CurrentAddress.Text)
            If Val(Address) < 1 Then Exit Function
            ' The address box shows addresses starting at one, but the wire byte starts at zero,
            ' so box value 1 goes out as 0. A box below 1 sends nothing.
            Data = Chr(160) & Chr(Address - 1) & Data & Chr(175) 'Converts all the hex values over to a string
            Checksum = 0
            ' XORs every framed byte including 160 and 175. For example, address box 1 with
            ' payload 00 02 3F 00 frames as A0 00 00 02 3F 00 AF, with checksum 32 hex.
            For Byte_Counter = 1 To Len(Data) 'One is first byte of data string
                Checksum = Checksum Xor Asc(Mid(Data, Byte_Counter, 1))
            Next
            Data = Data & Chr(Checksum) 'Adds the Checksum Byte.
            Call Transmit(Data) 'Sends Command
            Send = False
        End Function
        ''' <summary>
        ''' Rebuilds the full four-byte motion payload from the flag fields. Byte 1 holds auto-pan,
        ''' iris and focus bits; byte 2 holds zoom, tilt and pan direction bits; bytes 3 and 4 hold
        ''' the scaled pan and tilt speeds. Every flag is read each time, so a new request adds to
        ''' any motion already running.
        ''' </summary>
        Public Sub ManualControl()
            Dim Data1 As Integer
            Data1 = 0
            ' The auto-pan bit 0x20 follows the form checkbox at the moment of sending, not a
            ' field of this class.
            If Universal_Camset.AuxQuickStart.AutoPanCheck.Checked = True Then Data1 = Data1 + &H20 ' reverse at P-Limit (autopan)
            ' The Then branch is empty, so no iris bit is sent while StopIris is True. Otherwise
            ' close adds 0x08 and open adds 0x04.
            If StopIris Then
            Else
                'iris
                If CloseIris Then
                    Data1 = Data1 + &H8
                Else
                    Data1 = Data1 + &H4
                End If
            End If 'end stop iris
            ' Focus far adds 0x01 and near adds 0x02. Neither is added while FocusOn is False.
            If FocusOn Then
                If FocusFarBit Then
                    Data1 = Data1 + &H1
                Else
                    Data1 = Data1 + &H2
                End If
            End If 'focus on
            ' Chr turns each computed value into one character of the payload string. Send reads
            ' them back with Asc for the checksum.
            Data = Chr(Data1)
            Data1 = 0
            ' For example, zoom in while tilting up and panning right gives a second byte of 0x20
            ' + 0x08 + 0x02 = 0x2A.
            If ZoomOn Then
                If ZoomOutBit Then
                    Data1 = Data1 + &H40
                Else
                    Data1 = Data1 + &H20
                End If
            End If
            If TiltOn Then
                If TiltDown Then
                    Data1 = Data1 + &H10
                Else
                    Data1 = Data1 + &H8
                End If
            End If
            If PanOn Then
                If PanRight Then
                    Data1 = Data1 + &H2
                Else
                    Data1 = Data1 + &H4
                End If
            End If
            Data = Data + Chr(Data1)
            Data1 = 0
            ' A speed byte is 0 when its axis is idle, so Right(100) alone sends 00 02 3F 00.
            If PanOn Then
                Data1 = ScaleSpeed(PanSpeed)
            End If
            Data = Data + Chr(Data1)
            Data1 = 0
            If TiltOn Then
                Data1 = ScaleSpeed(TiltSpeed)
            End If
            Data = Data + Chr(Data1)
            Send(Data, 4)
        End Sub
        ''' <summary>
        ''' Only the tilt flags change. A pan already started keeps running in the same frame.
        ''' </summary>
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up
            TiltOn = True
            TiltDown = False
            TiltSpeed = Speed
            ManualControl()
        End Sub
        ''' <summary>
        ''' Sets the tilt-down bit 0x10, with TiltSpeed scaled into byte 4.
        ''' </summary>
        Public Sub Down(ByVal Speed As Integer) Implements Control.Down
            TiltOn = True
            TiltDown = True
            TiltSpeed = Speed
            ManualControl()
        End Sub
        ''' <summary>
        ''' Sets the pan-left bit 0x04, with Speed treated as a percent and scaled into byte 3.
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
        ''' Clears every On flag and sets StopIris. The resulting frame has zeros in bytes 2-4, and
        ''' byte 1 carries only the auto-pan bit if that box is checked.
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
        ''' Sets the zoom-in bit 0x20 in byte 2. It is repeated in every later frame until StopMic.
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
        ''' Sets the focus-near bit 0x02 in byte 1. It is repeated in later frames until StopMic.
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
        ''' Sends one frame with the iris-open bit, then StopMic sends a stop frame straight after.
        ''' That stop frame also halts any pan, tilt, zoom or focus in progress.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            StopIris = False
            CloseIris = False
            ManualControl()
            StopMic()
        End Sub
        ''' <summary>
        ''' Uses the same two-frame pattern as IrisOpen, with the close bit 0x08.
        ''' </summary>
        Public Sub IrisClose() Implements Control.IrisClose
            StopIris = False
            CloseIris = True
            ManualControl()
            StopMic()
        End Sub
        ''' <summary>
        ''' Aux 3 on selects auto iris and aux 3 off selects manual. Aux 1 works the same way for
        ''' focus.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            TurnOnAux(3)
        End Sub
        Public Sub ManualIris() Implements Control.ManualIris
            TurnOffAux(3)
        End Sub
        Public Sub AutoFocus() Implements Control.AutoFocus
            TurnOnAux(1)
        End Sub
        Public Sub ManualFocus() Implements Control.ManualFocus
            TurnOffAux(1)
        End Sub
        ''' <summary>
        ''' Sends aux 5 on or off to match the form checkbox. Washer uses aux 6, IR uses aux 4 and
        ''' DigitalZoom uses aux 2 in the same way.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper
            If AuxQuickStart.WiperCheck.Checked = True Then
                TurnOnAux(5)
            Else
                TurnOffAux(5)
            End If
        End Sub
        Public Sub PTZScale() Implements Control.PTZScale
        End Sub
        Public Sub Washer() Implements Control.Washer
            If AuxQuickStart.WasherCheck.Checked = True Then
                TurnOnAux(6)
            Else
                TurnOffAux(6)
            End If
        End Sub
        Public Sub IR() Implements Control.IR
            If AuxQuickStart.IRCheck.Checked = True Then
                TurnOnAux(4)
            Else
                TurnOffAux(4)
            End If
        End Sub
        Public Sub DigitalZoom() Implements Control.DigitalZoom
            If AuxQuickStart.DZCheck.Checked = True Then
                TurnOnAux(2)
            Else
                TurnOffAux(2)
            End If
        End Sub
        ''' <summary>
        ''' Resends the current motion frame so the changed AutoPanCheck state reaches the camera.
        ''' </summary>
        Public Sub AutoPan() Implements Control.AutoPan
            ManualControl()
        End Sub
        ''' <summary>
        ''' Each of these switches learns a fixed number from the constants rather than storing a
        ''' position. PanReverseOn learns 194 and PanReverseOff learns 195.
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
        End Sub
        Public Sub CameraPowerOff() Implements Control.CameraPowerOff
        End Sub
        Public Sub AutoIROn() Implements Control.AutoIROn
            LearnPreset(AUTO_IR_ON_PRESET)
        End Sub
        Public Sub AutoIROff() Implements Control.AutoIROff
            LearnPreset(AUTO_IR_OFF_PRESET)
        End Sub
        ''' <summary>
        ''' Requests readings 0-5 with command byte 121 and the reading index in byte 3, one Send
        ''' per index. For each Send that returns True, characters 5 and 6 of Response are decoded
        ''' as a high-then-low 16-bit value.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim DataIndex As Byte
            Dim PressedByte As Integer
            For DataIndex = 0 To 5
                Data = Chr(0) & Chr(121) & Chr(DataIndex) & Chr(0)
                If Send(Data, 7) = True Then ' OK
                    ' For example, characters 0x02 and 0x8A give 650. As a temperature that shows
                    ' 650/10 - 40 = 25.0; a humidity value of 455 shows 45.5.
                    PressedByte = (Asc(Mid(Response, 5, 1)) * 256) + Asc(Mid(Response, 6, 1))
                    ' Indexes 0-2 are the current, maximum and minimum temperatures with a
                    ' 40-degree offset. Indexes 3-5 are the matching humidity values, with no
                    ' offset.
                    Select Case DataIndex
                        Case 0
                            TemperatureTimers.CurrentTempLabel.Text = Format((PressedByte / 10) - 40, "0.0")
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Format((PressedByte / 10) - 40, "0.0")
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Format((PressedByte / 10) - 40, "0.0")
                        Case 3
                            TemperatureTimers.CurrentHumidityLabel.Text = Format((PressedByte / 10), "0.0")
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = Format((PressedByte / 10), "0.0")
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = Format((PressedByte / 10), "0.0")
                    End Select
                End If
            Next DataIndex
        End Sub
        ''' <summary>
        ''' Reads timers 7-13 with the same command byte 121. Each reply carries a day count in
        ''' characters 5-6, then hours, minutes and seconds in characters 7, 8 and 9.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim PressedByte1, PressedByte2 As Integer
            Dim DataIndex As Byte
            For DataIndex = 7 To 13
                Data = Chr(0) & Chr(121) & Chr(DataIndex) & Chr(0)
                If Send(Data, 10) = True Then ' OK
                    PressedByte1 = (Asc(Mid(Response, 5, 1)) * 256) + Asc(Mid(Response, 6, 1))
                    PressedByte2 = (Asc(Mid(Response, 7, 1)))
                    Select Case DataIndex
                        Case 7 ' Powered Up Timer
                            ' Days are split into weeks and leftover days. For example, 20 days
                            ' shows 02 weeks and 06 days, because the 0# format pads to two
                            ' digits.
                            TemperatureTimers.SinceBuiltW.Text = Format(Int(PressedByte1 / 7), "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(Int(PressedByte1 Mod 7), "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Int(PressedByte2), "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Int(Asc(Mid(Response, 8, 1))), "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Int(Asc(Mid(Response, 9, 1))), "0#")
                        Case 8 ' On Tour Timer
                            TemperatureTimers.OnTourW.Text = Format(Int(PressedByte1 / 7), "0#")
                            TemperatureTimers.OnTourD.Text = Format(Int(PressedByte1 Mod 7), "0#")
                            TemperatureTimers.OnTourH.Text = Format(Int(PressedByte2), "0#")
                            TemperatureTimers.OnTourM.Text = Format(Int(Asc(Mid(Response, 8, 1))), "0#")
                            TemperatureTimers.OnTourS.Text = Format(Int(Asc(Mid(Response, 9, 1))), "0#")
                        Case 9
                            TemperatureTimers.PanningW.Text = Format(Int(PressedByte1 / 7), "0#")
                            TemperatureTimers.PanningD.Text = Format(Int(PressedByte1 Mod 7), "0#")
                            TemperatureTimers.PanningH.Text = Format(Int(PressedByte2), "0#")
                            TemperatureTimers.PanningM.Text = Format(Int(Asc(Mid(Response, 8, 1))), "0#")
                            TemperatureTimers.PanningS.Text = Format(Int(Asc(Mid(Response, 9, 1))), "0#")
                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(Int(PressedByte1 / 7), "0#")
                            TemperatureTimers.TiltingD.Text = Format(Int(PressedByte1 Mod 7), "0#")
                            TemperatureTimers.TiltingH.Text = Format(Int(PressedByte2), "0#")
                            TemperatureTimers.TiltingM.Text = Format(Int(Asc(Mid(Response, 8, 1))), "0#")
                            TemperatureTimers.TiltingS.Text = Format(Int(Asc(Mid(Response, 9, 1))), "0#")
                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(Int(PressedByte1 / 7), "0#")
                            TemperatureTimers.StationaryD.Text = Format(Int(PressedByte1 Mod 7), "0#")
                            TemperatureTimers.StationaryH.Text = Format(Int(PressedByte2), "0#")
                            TemperatureTimers.StationaryM.Text = Format(Int(Asc(Mid(Response, 8, 1))), "0#")
                            TemperatureTimers.StationaryS.Text = Format(Int(Asc(Mid(Response, 9, 1))), "0#")
                        Case 12
                            TemperatureTimers.WipingW.Text = Format(Int(PressedByte1 / 7), "0#")
                            TemperatureTimers.WipingD.Text = Format(Int(PressedByte1 Mod 7), "0#")
                            TemperatureTimers.WipingH.Text = Format(Int(PressedByte2), "0#")
                            TemperatureTimers.WipingM.Text = Format(Int(Asc(Mid(Response, 8, 1))), "0#")
                            TemperatureTimers.WipingS.Text = Format(Int(Asc(Mid(Response, 9, 1))), "0#")
                        Case 13
                            TemperatureTimers.IRW.Text = Format(Int(PressedByte1 / 7), "0#")
                            TemperatureTimers.IRD.Text = Format(Int(PressedByte1 Mod 7), "0#")
                            TemperatureTimers.IRH.Text = Format(Int(PressedByte2), "0#")
                            TemperatureTimers.IRM.Text = Format(Int(Asc(Mid(Response, 8, 1))), "0#")
                            TemperatureTimers.IRS.Text = Format(Int(Asc(Mid(Response, 9, 1))), "0#")
                    End Select
                End If
            Next DataIndex
        End Sub
        ''' <summary>
        ''' Index 6 of command 121, between the readings and the timers, clears the statistics.
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = Chr(0) & Chr(121) & Chr(6) & Chr(0)
            Send(Data, 4)
        End Sub
        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
        End Sub
        Public Sub GetSerialNumber() Implements Control.GetSerialNumber
        End Sub
        ''' <summary>
        ''' Alarm numbers start at 1, so AlarmNo 1 learns 50 and 8 learns 57. A value of 0 would
        ''' learn 49, the same number as SEQUENCE_RECORD_STOP_PRESET.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub
        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
        End Sub
        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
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
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
        End Sub
        Public Sub RecalibrateNow() Implements Control.RecalibrateNow
        End Sub
        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
        End Sub
        ''' <summary>
        ''' Learns 200 and 201 for the two soft-limit corners. The NDZ pair learns 202 and 203,
        ''' though SetupForm disables those two buttons.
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
        ''' Privacy mask switches learn numbers from 221-235: masks on 232 and off 233, crosshair
        ''' 226 and 225, whole screen 235 and 234.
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
        ''' Sends command byte 127 with both arguments as the data bytes.
        ''' </summary>
        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
            Data = Chr(0) & Chr(127) & Chr(Byte1) & Chr(Byte2)
            Send(Data, 4)
        End Sub
        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
        End Sub
        Public Sub ToggleCaptions() Implements Control.ToggleCaptions
        End Sub
        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
        End Sub
        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
        End Sub
        ''' <summary>
        ''' Aux 7 switches the on-screen data.
        ''' </summary>
        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            TurnOnAux(7)
        End Sub
        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            TurnOffAux(7)
        End Sub
        ''' <summary>
        ''' Uses a go-to frame, not a learn frame, calling preset 85. SelfDiagnosis calls preset 86.
        ''' </summary>
        Public Sub DisplayMenu() Implements Control.DisplayMenu
            GotoPreset(MENU_ON_PRESET)
        End Sub
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            GotoPreset(START_UP_TEST_PRESET)
        End Sub
        ''' <summary>
        ''' Sends Reps frames of four zero payload bytes. Each frame counts as a pass when Send
        ''' returns True, a fail when Response holds something, or a timeout when Response is empty.
        ''' The results box is rewritten after every frame.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim TestCount, FailCount, TimeOuts, Passes, Count As Integer
            TimeOuts = 0 : Passes = 0 : Count = 9
            TestCancelled = False
            For TestCount = 1 To Reps
                If Not TestCancelled Then
                    Data = Chr(0) & Chr(0) & Chr(00) & Chr(0)
                    If Send(Data, 4) Then
                        Passes = Passes + 1
                    Else
                        If Len(Response) <> 0 Then ' We received a response, but it was incorrect:
                            FailCount = FailCount + 1
                        Else
                            TimeOuts = TimeOuts + 1
                        End If
                    End If
                    ' The first line replaces the box text and the rest are appended, so the box
                    ' shows only the latest totals.
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(TestCount, "") & vbCrLf
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(Passes, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(FailCount, "") & vbCrLf)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeOuts, ""))
                End If
            Next TestCount

        End Sub
        Public Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms
        End Sub
        Public Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms
        End Sub
        ''' <summary>
        ''' Sets the flag that TestMicComms checks before each frame. Later passes of the loop send
        ''' nothing, but the loop still counts up to Reps.
        ''' </summary>
        Public Sub CancelCommsTest() Implements Control.CancelCommsTest
            TestCancelled = True
        End Sub
        Public Sub DetectMics() Implements Control.DetectMics
        End Sub
        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm
        End Sub
        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm
        End Sub
        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel
        End Sub
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

            ' not used on Pelco varients
        End Sub
        ''' <summary>
        ''' Sends command byte 35 with zero data. TourNumber does not enter the frame.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            Data = Chr(0) & Chr(35) & Chr(0) & Chr(0)
            Send(Data, 4)
        End Sub
        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
        End Sub
        ''' <summary>
        ''' Pattern recording is started and stopped by learning 48 and 49. TourNumber does not
        ''' enter either frame.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            LearnPreset(SEQUENCE_RECORD_PRESET)
        End Sub
        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            LearnPreset(SEQUENCE_RECORD_STOP_PRESET)
        End Sub
        ''' <summary>
        ''' Only moves to PresetNumber. The tour, speed and dwell values are not sent.
        ''' </summary>
        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            GotoPreset(PresetNumber)
        End Sub
        ''' <summary>
        ''' Returns True once all three frames are sent, and False when the zero-address warning is
        ''' cancelled. The sequence is learn 60, learn 60, then learn the new address, all sent to
        ''' the address currently in Camset.CurrentAddress.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            ' Special case here where they see the number in the window and put that address in, opposed to the MIC tablee which starts at one.
            Dim Reply As MsgBoxResult
            ChangeAddress = False
            If NewAddress = 0 Then
                Reply = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                ' A result of 2 is MsgBoxResult.Cancel. OK carries on and sends 0.
                If Reply = 2 Then Exit Function
            End If
            ' Values over 254 are replaced by 1, and the form box is updated to match before the
            ' frames go out.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                Reply = MsgBox("Address value too high, setting to 1", 0 + 0, "Info")
            End If
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(NewAddress) 'The +1 removed
            ChangeAddress = True
        End Function
        Public Sub ResetMic() Implements Control.ResetMic
        End Sub
        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
        End Sub
        ''' <summary>
        ''' Packs protocol and baud rate into one byte. The protocol name picks 1-10 for the low
        ''' bits, and the baud rate adds 0x20-0xC0 in the upper three bits, so 9600 with protocol
        ''' code 4 gives 0x84. An unmatched protocol leaves 0 and an unmatched rate adds nothing.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            Dim ProtocolByte As Byte
            Select Case Protocol
                Case "FV"
                    ProtocolByte = 1
                Case "Bosch"
                    ProtocolByte = 2
                Case "Pelco D"
                    ProtocolByte = 3
                Case "Pelco P"
                    ProtocolByte = 4
                Case "VCL"
                    ProtocolByte = 5
                Case "AD"
                    ProtocolByte = 6
                Case "Kalatel"
                    ProtocolByte = 7
                Case "Panasonic"
                    ProtocolByte = 8
                Case "Vicon"
                    ProtocolByte = 9
                Case "Photoscan"
                    ProtocolByte = 10
            End Select
            Select Case BaudRate
                Case "1200"
                    ProtocolByte = ProtocolByte + &H20
                Case "2400"
                    ProtocolByte = ProtocolByte + &H40
                Case "4800"
                    ProtocolByte = ProtocolByte + &H60
                Case "9600"
                    ProtocolByte = ProtocolByte + &H80
                Case "19200"
                    ProtocolByte = ProtocolByte + &HA0
                Case "38400"
                    ProtocolByte = ProtocolByte + &HC0
                Case Else
                    ProtocolByte = ProtocolByte + &H0
            End Select
            ' Sent with command byte 0x81 to the current address before the form lists change.
            Data = Chr(0) & Chr(&H81) & Chr(ProtocolByte) & Chr(0)
            Send(Data, 4)
            ' Waits using the value 250 held in CAMERA_COMMAND_PRESET10, then switches the form
            ' lists to the new settings.
            Camset.Delay(CAMERA_COMMAND_PRESET10)
            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol
        End Sub
        
        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
        End Sub
        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
        End Sub
        ''' <summary>
        ''' The first frame names setting 0x79, and the second carries 0 to open or 1 to close.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
            ThermalCommand(&H79, &H0)
            ThermalCommand(&H0, &H0)
        End Sub
        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
            ThermalCommand(&H79, &H0)
            ThermalCommand(&H1, &H0)
        End Sub
        ''' <summary>
        ''' Gain uses setting 0x0A, with 0 for auto, 1 for low and 2 for high in the second frame.
        ''' </summary>
        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
            ThermalCommand(&HA, &H0)
            ThermalCommand(&H0, &H0)
        End Sub
        Public Sub ThermalLowGain() Implements Control.ThermalLowGain
            ThermalCommand(&HA, &H0)
            ThermalCommand(&H1, &H0)
        End Sub
        Public Sub ThermalHighGain() Implements Control.ThermalHighGain
            ThermalCommand(&HA, &H0)
            ThermalCommand(&H2, &H0)
        End Sub
        ''' <summary>
        ''' Image flip uses setting 0x11, with 3 for on and 0 for off.
        ''' </summary>
        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
            ThermalCommand(&H11, &H0)
            ThermalCommand(&H3, &H0)
        End Sub
        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
            ThermalCommand(&H11, &H0)
            ThermalCommand(&H0, &H0)
        End Sub
        ''' <summary>
        ''' FFC mode uses setting 0x0B, with 1 for auto and 0 for manual.
        ''' </summary>
        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
            ThermalCommand(&HB, &H0)
            ThermalCommand(&H1, &H0)
        End Sub
        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            ThermalCommand(&HB, &H0)
            ThermalCommand(&H0, &H0)
        End Sub
        ''' <summary>
        ''' AGC mode uses setting 0x13, and each mode method sends its own value in the second
        ''' frame: histogram 0, once bright 1, auto bright 2, manual 3, linear 5, logarithmic 6.
        ''' </summary>
        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
            ThermalCommand(&H13, &H0)
            ThermalCommand(&H0, &H0)
        End Sub
        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
            ThermalCommand(&H13, &H0)
            ThermalCommand(&H5, &H0)
        End Sub
        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
            ThermalCommand(&H13, &H0)
            ThermalCommand(&H1, &H0)
        End Sub
        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
            ThermalCommand(&H13, &H0)
            ThermalCommand(&H2, &H0)
        End Sub
        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
            ThermalCommand(&H13, &H0)
            ThermalCommand(&H3, &H0)
        End Sub
        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
            ThermalCommand(&H13, &H0)
            ThermalCommand(&H6, &H0)
        End Sub
        ''' <summary>
        ''' Palette uses setting 0x10, and each colour method sends its own value from 0 to 10 in
        ''' the second frame.
        ''' </summary>
        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H0, &H0)
        End Sub
        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H1, &H0)
        End Sub
        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H2, &H0)
        End Sub
        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H5, &H0)
        End Sub
        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H6, &H0)
        End Sub
        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H8, &H0)
        End Sub
        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H9, &H0)
        End Sub
        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
            ThermalCommand(&H10, &H0)
            ThermalCommand(&HA, &H0)
        End Sub
        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H7, &H0)
        End Sub
        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H4, &H0)
        End Sub
        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
            ThermalCommand(&H10, &H0)
            ThermalCommand(&H3, &H0)
        End Sub
        ''' <summary>
        ''' Contrast goes whole into the second frame's first byte, so it must fit in 0-255 to
        ''' convert to the Byte parameter.
        ''' </summary>
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
            ThermalCommand(&H14, &H0)
            ThermalCommand(Contrast, &H0)
        End Sub
        ''' <summary>
        ''' Brightness is split high byte first: setting 0x15 with the high byte, then a frame with
        ''' the low byte. For example, 1000 sends 3, then 232.
        ''' </summary>
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
            ThermalCommand(&H15, Brightness \ 256)
            ThermalCommand(Brightness Mod 256, &H0)
        End Sub
        ''' <summary>
        ''' Starts an FFC with setting 0x0C and value 0.
        ''' </summary>
        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
            ThermalCommand(&HC, &H0)
            ThermalCommand(&H0, &H0)
        End Sub
        ''' <summary>
        ''' Uses the same high/low split as brightness under setting 0x0D. For example, 300 sends 1,
        ''' then 44.
        ''' </summary>
        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            ThermalCommand(&HD, FFCPeriod \ 256)
            ThermalCommand(FFCPeriod Mod 256, &H0)
        End Sub
        ''' <summary>
        ''' Parses hex text into payload bytes and sends them in the normal frame. Digits and
        ''' uppercase A-F build a token, and any other character ends it. Each token must be exactly
        ''' two characters, so "00 07 00 05" sends four bytes. A double separator, a one-digit token
        ''' or a lowercase letter splitting a pair shows the error and sends nothing.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim Index As Integer
            Dim Data1 As String = Nothing
            Data = Nothing
            For Index = 1 To Len(Command)
                If IsNumeric(Mid(Command, Index, 1)) Or Mid(Command, Index, 1) Like "[A-F]" Then
                    Data1 = Data1 + Mid(Command, Index, 1)
                Else
                    If Len(Data1) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    End If
                    ' Val with the &H prefix reads the pair as hex, so 3F gives 63.
                    Data = Data + Chr(Val("&H" & Data1))
                    Data1 = Nothing
                End If
            Next
            ' The last token has no trailing separator, so it is checked and added here. Empty
            ' input also fails this check.
            If Len(Data1) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            End If
            Data = Data + Chr(Val("&H" & Data1))
            Data1 = Nothing
            Send(Data, 4)
        End Sub
        ''' <summary>
        ''' Sets Enabled, Visible and some Text values on the program's forms to match what this
        ''' class supports, rebuilds the baud list and reopens the port. Controls for members with
        ''' empty bodies here, such as captions, serial numbers and EEPROM copying, are disabled.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            ' EnableListChanges is held False while controls and lists are rebuilt, and set True
            ' again at the end.
            Camset.EnableListChanges = False
            Camset.ConfigureMicCommsButton.Enabled = True
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            SettingsControl.ClearNonDwellButton.Enabled = False
            SettingsControl.NDZBottomRightButton.Enabled = False
            SettingsControl.NDZTopLeftButton.Enabled = False
            ' Preset tour controls are disabled, and StartPresetTour and ProgramPresetTour have
            ' empty bodies. Pattern record and play buttons stay enabled.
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
            ' The wiring options are greyed out, which leaves whichever is already checked.
            ' WaitForResponse branches on TwoWire.
            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False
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
            ' The reset menu item is disabled. ResetMic has an empty body.
            Camset.ResetMICToolStripMenuItem.Enabled = False
            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True
            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False
            Camset.CamsetBaudRateList.Enabled = True
            ' Saves the selected rate, refills the six standard rates and reselects it. A rate not
            ' in the new list ends with nothing selected.
            Dim SelectedItem As String = Camset.CamsetBaudRateList.SelectedItem
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("1200")
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.Items.Add("19200")
            Camset.CamsetBaudRateList.Items.Add("38400")
            Camset.CamsetBaudRateList.SelectedItem = SelectedItem
            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = True
            MicSettings.MicProtocolList.Enabled = True
            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False
            ' Reopens the port only when a rate is selected, using no parity, 8 data bits and 1
            ' stop bit.
            If Camset.CamsetBaudRateList.SelectedItem <> Nothing Then Camset.SetupCommPort(Integer.Parse(Camset.CamsetBaudRateList.SelectedItem), System.IO.Ports.Parity.None, 8, 1)
            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = False
            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            ' Sets the On radio text for pan reverse, tilt reverse and image flip, and makes their
            ' Off partners visible.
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
            ' The factory defaults control is disabled. LoadFactoryDefaults has an empty body.
            DefaultLoader.LoadFactoryDefaults.Enabled = False
            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True
            ' Alarm position buttons 1-8 are enabled and 9-12 disabled. Through
            ' LearnMultiAlarmPos, positions 1-8 learn 50-57.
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
            ' Relay and re-arm controls are disabled. SetAlarmRelays has an empty body.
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
            ' Auto-home radios are enabled, while the home time button and its fields are
            ' disabled.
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
            ' Motor test controls are all disabled here.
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
            ' Checks the auto mode radio before disabling both radios, so the analyser is left in
            ' auto mode.
            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = False
            RotationAnalyser.TestModeManualRadio.Enabled = False
            RotationAnalyser.RotationAnalyserStart.Enabled = False
            RotationAnalyser.RotationAnalyserStop.Enabled = False
            ' Caption controls are disabled. SetCaptions, ToggleCaptions, ToggleCaptionMode and
            ' SetSectorInformation have empty bodies.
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
            ' The privacy mask buttons on SettingsPrivacy are enabled and map to the learn numbers
            ' 221-235. Calibration panels and Privacy4 controls are disabled, and the Privacy4
            ' members have empty bodies.
            SettingsPrivacy.PrivacySaveButton.Enabled = True
            PrivacyDirectCommands.PrivacySendCommandButton.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = False
            ' Only the upright and canted mounting radios are enabled.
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
            ' All comms-test controls are disabled, including the button for TestMicComms.
            CommsTesting.CancelCommsTestButton.Enabled = False
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = False
            CommsTesting.CommsTestButton.Enabled = False
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = False
            CommsTesting.CommsTestRepsText.Enabled = False
            ' Data monitor and direct command controls stay enabled. SendDirectCommand parses the
            ' direct command text.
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
            ' EEPROM copy buttons are disabled. DownloadEEPROM and UploadEEPROM have empty bodies.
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
            ' Aux remap controls are enabled. ReMapAux sends the learn sequence.
            ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = True
            ReMapPelcoAux.ReMapAuxSetButton.Enabled = True
            ReMapPelcoAux.ReMapAuxFunctionList.Enabled = True
            ReMapPelcoAux.ReMapAuxNumberList.Enabled = True
            ' Brushed motor controls are disabled. BrushedMotorParameter has an empty body.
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
            ' SonySet table controls are disabled. SendSonySetCommand is empty and
            ' ReadSonySetCommand returns Nothing.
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
            ' Re-enables list-change handling once all controls are set.
            Camset.EnableListChanges = True
        End Sub
        
        Public Sub GetMicStatus() Implements Control.GetMicStatus
        End Sub
        ''' <summary>
        ''' Auto-home to a preset learns 204 and to a tour learns 205. AutoHomeOff learns 206.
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
        ''' <summary>
        ''' Learns 43 whatever Seconds holds.
        ''' </summary>
        Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
            LearnPreset(AUTOHOME_5M_PRESET)
        End Sub
        ''' <summary>
        ''' Sends learn 31 twice as a lead-in, then the aux number and the function each plus one.
        ''' For example, AuxNumber 0 with AuxFunction 4 sends learns of 31, 31, 1 and 5, in that
        ''' order, to the current address.
        ''' </summary>
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(AuxNumber + 1)
            LearnPreset(AuxFunction + 1)
        End Sub
        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
        End Sub
        ''' <summary>
        ''' Returns Nothing and sends no frame.
        ''' </summary>
        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            ReadSonySetCommand = Nothing
        End Function
        ''' <summary>
        ''' Offsets from 240, so PresetNumber 1 calls 240 and 3 calls 242. Values 1-16 keep the
        ''' result within one byte.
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

        ''' <summary>
        ''' IR illumination on and off learn 178 and 179.
        ''' </summary>
        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Mounting configuration learns 182-185 for upright, canted, inverted and inverted IR.
        ''' </summary>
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
        ''' <summary>
        ''' EFlipOn learns 180 and EFlipOff learns 181.
        ''' </summary>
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
