''' <summary>
''' Sends pan, tilt, zoom, focus, preset and setup commands to a camera mount over a serial link,
''' parses what the mount sends back, and updates forms such as Camset and AuxQuickStart.
''' Photoscan_MIC_500 implements Control. Its motion methods store direction flags and speeds in
''' shared fields, and every outgoing command becomes a frame that opens with byte 255 and closes
''' with byte 254, built by Send or PhotoscanSpecialCommand and handed to Communications.Transmit.
''' Most settings are switched by learning or going to reserved preset numbers, which LearnPreset
''' and GotoPreset route either as a single command byte or as a special frame. ReceiveData is fed
''' one byte per call and keeps a small state machine in fields across calls, separating boot text
''' lines from length-prefixed replies; both senders read the address and site from Camset text
''' boxes, which must hold nonzero numbers before anything is sent.
''' </summary>
Module Photoscan_MIC_500_Module

    ''' <summary>
    ''' All motion flags, speeds and receive state live in instance fields and persist between
    ''' calls, so each frame carries every axis started since the last StopMic, and ReceiveData
    ''' resumes exactly where the previous byte left it.
    ''' </summary>
    Public Class Photoscan_MIC_500
        Implements Control

        ''' <summary>
        ''' Value reported by MaxPreset; GotoPreset and LearnPreset do not check preset numbers
        ''' against it, and the reserved setting presets below go well above it.
        ''' </summary>
        Const MaxPresetNo As Integer = 64

        ''' <summary>
        ''' States of the ReceiveData parser: Nothing waits for a line feed, Boot collects a text
        ''' line that began with line feed then carriage return, and Reply collects a
        ''' length-prefixed message that began with line feed then any other byte.
        ''' </summary>
        Const MessageTypeNothing As Integer = 0
        Const MessageTypeBoot As Integer = 1
        Const MessageTypeReply As Integer = 2
        ''' <summary>
        ''' Top speed a frame can carry; ScaleSpeed clamps to it, and ReceiveData also uses its
        ''' value as the highest byte it keeps in boot text.
        ''' </summary>
        Const MaxSpeed As Integer = 127
        ''' <summary>
        ''' The preset numbers from here on are passed to LearnPreset or GotoPreset to switch mount
        ''' features; every one except HOME_POSITION is above 16, so they travel in a special frame
        ''' with the number split into two 7-bit bytes.
        ''' </summary>
        Const HOME_POSITION = 1
        Const WASHWIPE_PRESET = 62
        Const AUTO_ALARM_GOTO_PRESET = 63
        Const MULTI_ALARM_PRESET = 50

        Const FIND_END_STOPS = 98
        Const SHOW_STARTUP_MESS = 99

        Const IR_ILLUMINATION_ON_PRESET = 178
        Const IR_ILLUMINATION_OFF_PRESET = 179

        ''' <summary>
        ''' IR illumination, flip, reverse, photocell, auto IR and intermittent wipe settings come
        ''' as pairs of consecutive presets with the on preset the lower number, and the method
        ''' pairs below learn one preset of each pair.
        ''' </summary>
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
        ''' PRIVACY_PRESET_START and PRIVACY_PRESET_END bound the block of privacy presets listed
        ''' below, 221 to 235 inclusive, so the first and last named commands share their numbers
        ''' with these bounds.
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
        ''' CallSonySetPreset counts from CAMERA_COMMAND_PRESET1, so camera command n goes to preset
        ''' 239 + n.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 = 240
        Const CAMERA_COMMAND_PRESET10 = 250
        Const CAMERA_RECALIBRATE_PRESET = 251

        ''' <summary>
        ''' Used two ways: as a preset number by LoadFactoryDefaults, and as the opening byte 255 of
        ''' every frame built by Send.
        ''' </summary>
        Const LOAD_FACTORY_DEFAULTS = 255

        ''' <summary>
        ''' Presets 85 to 96 reach menu, test, pattern and tour functions; the callers in this class
        ''' reach them through GotoPreset rather than LearnPreset.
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
        ''' <summary>
        ''' Function codes placed in the sixth byte of a special frame, spaced 16 apart; 31 also
        ''' serves as the base that GotoPreset adds a preset number of 16 or less to.
        ''' </summary>
        Const PHOTOSCAN_SPECIAL_ADDRESS = 31
        Const PHOTOSCAN_SPECIAL_SITE = 47
        Const PHOTOSCAN_SPECIAL_LEARN_PRESET = 63
        Const PHOTOSCAN_SPECIAL_GOTO_PRESET = 79
        Const PHOTOSCAN_SPECIAL_PROTOCOL = 95


        ''' <summary>
        ''' Powers of two that restart at 1 twice, so each run of them describes the flags of a
        ''' separate byte.
        ''' </summary>
        Const GET_MIC_SETTINGS_AUTO_IRIS = 1
        Const GET_MIC_SETTINGS_AUTO_FOCUS = 2
        Const GET_MIC_SETTINGS_PTZ_SCALE = 4
        Const GET_MIC_SETTINGS_PAN_REVERSE = 8
        Const GET_MIC_SETTINGS_TILT_REVERSE = 16
        Const GET_MIC_SETTINGS_IMAGE_FLIP = 32
        Const GET_MIC_SETTINGS_WASHWIPE = 64
        Const GET_MIC_SETTINGS_AUTO_ALARM = 128
        Const GET_MIC_SETTINGS_MULTI_ALARM = 1
        Const GET_MIC_SETTINGS_PHOTOCELL = 2
        Const GET_MIC_SETTINGS_CAMERA_PWR_ON = 4
        Const GET_MIC_SETTINGS_DIGITAL_ZOOM = 8
        Const GET_MIC_SETTINGS_AUTOFLIP = 16
        Const GET_MIC_SETTINGS_AUTO_IR = 32
        Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = 64
        Const GET_MIC_SETTINGS_AUTOHOME = 128
        Const GET_MIC_SETTINGS_HOME_TO_PRESET = 1
        ''' <summary>
        ''' Shared payload buffer: PhotoscanCommand, CameraPowerOn, CameraPowerOff and
        ''' SendDirectCommand build a payload here before calling Send, and PhotoscanSpecialCommand
        ''' builds its whole frame here; Send's parameter has the same name, so the framing done
        ''' inside Send leaves this field holding only the payload.
        ''' </summary>
        Dim Data As String
        ''' <summary>
        ''' Last speeds given to Left, Right, Up and Down, stored as percentages and passed through
        ''' ScaleSpeed on every Send; StopMic leaves them unchanged, so later frames still carry the
        ''' old speeds.
        ''' </summary>
        Dim PanSpeed As Integer
        Dim TiltSpeed As Integer
        Dim HexSpeed As String
        ''' <summary>
        ''' Direction flags read only by GetPTZFByte: each On flag enables an axis and its partner
        ''' flag picks the direction, and they stay set until StopMic clears the On flags.
        ''' </summary>
        Dim FocusFarBit As Boolean
        Dim ZoomOn As Boolean
        Dim ZoomOutBit As Boolean
        Dim TiltOn As Boolean
        Dim TiltDown As Boolean
        Dim PanOn As Boolean
        Dim PanRight As Boolean
        Dim CloseIris As Boolean
        Dim StopIris As Boolean
        Dim FocusOn As Boolean
        ''' <summary>
        ''' Text gathered by ReceiveData for the current boot line or reply; cleared on every line
        ''' feed.
        ''' </summary>
        Dim Response As String
        ''' <summary>
        ''' Byte from the previous ReceiveData call, used to spot a line feed just before the
        ''' current byte and to pair two hex digits into the reply length; the early exits taken
        ''' when a message starts skip updating it, so it still holds 10 for the byte after.
        ''' </summary>
        Dim PreviousByte As Byte
        Dim MessageType As Byte
        ''' <summary>
        ''' Number of bytes counted for the open message; for a reply it includes the opening line
        ''' feed and is compared with ResponseLength to detect the end.
        ''' </summary>
        Dim ReceiveCount As Integer
        Dim ResponseLength As Integer
        ''' <summary>
        ''' Set when a reply reaches its declared length and cleared by the next line feed.
        ''' </summary>
        Dim ResponseSaved As Boolean
        Dim PotTestControl As Integer
        Dim CommsDirection As Byte = 2
        Dim StartCommsSelection As Integer
        Dim TestCancelled As Boolean
        Dim XPos As Integer

        ''' <summary>
        ''' Preset 1 is 16 or less, so this goes out as the single command byte 96 through
        ''' PhotoscanCommand, inside an ordinary Send frame with the current speeds and direction
        ''' byte.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition

            LearnPreset(HOME_POSITION)

        End Sub

        Public Function GetPosition() As MICPosition Implements Control.GetPosition

        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub

        Public Sub PotTest() Implements Control.PotTest

        End Sub

        ''' <summary>
        ''' Parses the mount's output one byte per call, keeping its state in fields. A line feed
        ''' (10) ends whatever message is open, and the byte after it chooses the next one: carriage
        ''' return (13) opens a boot text line, anything else opens a reply whose fourth and fifth
        ''' bytes are two ASCII hex digits giving the reply's total length including the opening
        ''' line feed. Until the first line feed arrives, bytes are only passed on to
        ''' Communications.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

            Dim Loopy As Integer
            Dim Start As Integer = 0
            Dim DetectedAddress As String = ""

            ' Every byte is handed to Communications.Receive as hex text before any parsing, so
            ' Communications sees all bytes, including the ones the parser discards.
            Communications.Receive(CharToHex(Receive))

            ' A line feed closes the open message. A boot line is shown on Camset.BootMessage; a
            ' reply, complete or not, is dropped because Response is cleared a few steps further
            ' on.
            If Receive = 10 Then
                If MessageType = MessageTypeBoot Then

                    ' Takes the three characters right after "ID is:", which is six characters
                    ' long, so they sit at Start + 6 to Start + 8, and keeps only the digits among
                    ' them. Example: "Unit ID is: 12" yields " 12", giving "12"; a line without
                    ' the marker leaves CurrentAddress alone.
                    Start = InStr(Response, "ID is:")

                    If Start > 0 Then
                        For Loopy = 1 To 3
                            If Mid(Response, Start + 5 + Loopy, 1) Like "[0-9]" Then
                                DetectedAddress = DetectedAddress & Mid(Response, Start + 5 + Loopy, 1)
                            End If
                        Next
                        ' A line carrying the ID clears the earlier boot lines before it is
                        ' appended, so it becomes the first line in the box.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = DetectedAddress

                    End If

                    ' Every boot line is appended with a line break, whether or not it carried an
                    ' ID.
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbNewLine
                End If
                ' Resetting here leaves the parser idle after any line feed, so the following byte
                ' decides the next message type.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If

            ' Runs only while no message is open and the previous byte was a line feed. Exit Sub
            ' returns before PreviousByte is updated, so after this branch PreviousByte still
            ' holds 10.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then
                If Receive = 13 Then
                    MessageType = MessageTypeBoot
                    ReceiveCount = 0
                    Exit Sub
                Else
                    MessageType = MessageTypeReply
                    ' The line feed and this byte become the first two characters of the reply and
                    ' count toward its declared length.
                    Response = Chr(PreviousByte) & Chr(Receive)
                    ReceiveCount = 2
                    Exit Sub
                End If
            End If

            If MessageType = MessageTypeBoot Then
                ' Boot text keeps only bytes 32 to 127, which drops control characters; the count
                ' grows for every byte, but nothing except a line feed ends a boot line.
                If Receive >= 32 And Receive <= MaxSpeed Then
                    Response = Response & Chr(Receive)
                End If
                ReceiveCount = ReceiveCount + 1
            End If

            If MessageType = MessageTypeReply Then
                Response = Response & Chr(Receive)

                ReceiveCount = ReceiveCount + 1

                ' At the fifth byte PreviousByte holds the fourth, so the two characters are read
                ' together as one hex number. Example: a reply 0A, "a", "b", "0", "C" declares
                ' &H0C, so it is complete when the twelfth byte arrives.
                If ReceiveCount = 5 Then
                    ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
                End If

                ' When the count reaches the declared length, the reply is flagged and shown as
                ' comma-separated hex on Camset.ReceiveStatusLabel. The state stays Reply
                ' afterwards, so further bytes keep being appended until the next line feed resets
                ' it.
                If ReceiveCount = ResponseLength Then

                    ResponseSaved = True

                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For Loopy = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, Loopy, 1))) & ","
                    Next
                End If
            End If


            ' Remembered for the next call; the line-feed check and the hex length pair both
            ' depend on it.
            PreviousByte = Receive

        End Sub

        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

        End Sub

        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            MaxPreset = MaxPresetNo
        End Function

        ''' <summary>
        ''' Presets of 16 or less go as one command byte, 31 + preset (preset 5 becomes byte 36),
        ''' inside a normal Send frame that also carries the current speeds and direction flags.
        ''' Larger numbers go in a special frame with function 79; for example preset 85 is split
        ''' into 0 and 85.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            If Preset <= 16 Then
                PhotoscanCommand(PHOTOSCAN_SPECIAL_ADDRESS + Preset)
            Else
                PhotoscanSpecialCommand(PHOTOSCAN_SPECIAL_GOTO_PRESET, Preset)
            End If
        End Sub

        ''' <summary>
        ''' Same split as GotoPreset: 16 or less becomes command byte 95 + preset (preset 1 is 96),
        ''' larger numbers use function 63. Example: PAN_REVERSE_ON_PRESET 194 becomes bytes 1 and
        ''' 66, since 194 \ 128 = 1 and 194 Mod 128 = 66. Most setting methods below depend on this
        ''' path.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            If Preset <= 16 Then
                PhotoscanCommand(95 + Preset)
            Else
                PhotoscanSpecialCommand(PHOTOSCAN_SPECIAL_LEARN_PRESET, Preset)
            End If
        End Sub

        ''' <summary>
        ''' Packs the four axis flags into one byte: pan left 1, pan right 2, tilt up 4, tilt down
        ''' 8, zoom in 16, zoom out 32, focus near 64, focus far 128. Each axis sets at most one of
        ''' its two bits, so the highest result is 2 + 8 + 32 + 128 = 170 and the Byte cannot
        ''' overflow. Example: after Right then Down the byte is 2 + 8 = 10.
        ''' </summary>
        Public Function GetPTZFByte() As Byte

            Dim PTZFByte As Byte

            PTZFByte = 0

            If PanOn = True Then
                If PanRight = True Then
                    PTZFByte = PTZFByte + 2
                Else
                    PTZFByte = PTZFByte + 1
                End If
            End If

            If TiltOn = True Then
                If TiltDown = True Then
                    PTZFByte = PTZFByte + 8
                Else
                    PTZFByte = PTZFByte + 4
                End If
            End If

            If ZoomOn = True Then
                If ZoomOutBit = True Then
                    PTZFByte = PTZFByte + 32
                Else
                    PTZFByte = PTZFByte + 16
                End If
            End If

            If FocusOn = True Then
                If FocusFarBit = True Then
                    PTZFByte = PTZFByte + 128
                Else
                    PTZFByte = PTZFByte + 64
                End If
            End If

            GetPTZFByte = PTZFByte

        End Function

        ''' <summary>
        ''' Maps a percentage onto 1 to 127 by multiplying by 1.27, and assigning the Double to an
        ''' Integer rounds it to the nearest whole number. Examples: 10 gives 12.7, rounded to 13;
        ''' 100 gives 127; 0 or any negative gives 1; anything above 100 is clamped to 127. Because
        ''' of the floor of 1, a frame never carries a zero speed, even for a stopped axis.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

            Dim CalcSpeed As Integer

            CalcSpeed = 1.27 * SpeedPercent

            If CalcSpeed < 1 Then
                CalcSpeed = 1
            End If

            If CalcSpeed > MaxSpeed Then
                CalcSpeed = MaxSpeed
            End If


            ScaleSpeed = CalcSpeed
        End Function

        ''' <summary>
        ''' Sends command byte 0, so the meaning of the frame rests on the speed and direction bytes
        ''' that Send adds; every motion method and StopMic finish here.
        ''' </summary>
        Public Sub ManualControl()
            PhotoscanCommand(0)
        End Sub

        ''' <summary>
        ''' Wraps one command byte as the payload of a Send frame. Send also adds the current speeds
        ''' and direction byte, so a command sent while an axis is moving carries that motion too.
        ''' </summary>
        Public Sub PhotoscanCommand(ByVal CommandByte As Byte)
            Data = Chr(CommandByte)
            Send(Data)
        End Sub

        ''' <summary>
        ''' Builds a fixed 8-byte frame: 255, address, site, value high part, value low part,
        ''' function code, 0, 254. The value is split into 7-bit halves, so 200 becomes 1 and 72.
        ''' Unlike Send, it carries no speeds and no direction byte.
        ''' </summary>
        Public Sub PhotoscanSpecialCommand(ByVal SpecialFunction As Byte, ByVal Value As Integer)

            Dim Address As Byte
            Dim Site As Byte

            ' Val gives 0 for text that is not a number, so a zero or non-numeric address or site
            ' stops here with a message and nothing is sent; the caller is not told.
            If Val(Camset.CurrentAddress.Text) = 0 Or Val(Camset.SiteText.Text) = 0 Then
                MsgBox("Invalid address or site", vbOKOnly, "Error")
                Exit Sub
            End If

            ' The address goes out as the box value minus 1, so 5 in the box is sent as 4.
            ' Conversion to Byte needs the address to be 1 to 256 and the site 1 to 255.
            Address = Val(Camset.CurrentAddress.Text) - 1
            Site = Val(Camset.SiteText.Text)

            ' Example: LearnPreset(194) with address 5 and site 2 sends 255, 4, 2, 1, 66, 63, 0,
            ' 254.
            Data = Chr(&HFF) & Chr(Address) & Chr(Site) & Chr(Value \ 128) & Chr(Value Mod 128) & Chr(SpecialFunction) & vbNullChar & Chr(254)

            Communications.Transmit(Data)

        End Sub

        ''' <summary>
        ''' Wraps a payload in the manual-control frame: 255 (the value of LOAD_FACTORY_DEFAULTS),
        ''' address minus 1, site, scaled pan speed, scaled tilt speed, direction byte, payload,
        ''' 254. Example: with address 5, site 2, after Right(100) and no other axis on,
        ''' ManualControl sends 255, 4, 2, 127, s, 2, 0, 254, where s is ScaleSpeed of the last tilt
        ''' speed, or 1 if none was ever set.
        ''' </summary>
        Public Sub Send(ByVal Data As String)

            Dim Address As Byte
            Dim Site As Byte

            ' Same address and site check as PhotoscanSpecialCommand: zero or non-numeric values
            ' show a message and send nothing.
            If Val(Camset.CurrentAddress.Text) = 0 Or Val(Camset.SiteText.Text) = 0 Then
                MsgBox("Invalid address or site", vbOKOnly, "Error")
                Exit Sub
            End If

            Address = Val(Camset.CurrentAddress.Text) - 1
            Site = Val(Camset.SiteText.Text)

            ' Reassigning Data here changes only the parameter, which shadows the field of the
            ' same name, so the field keeps the bare payload.
            Data = Chr(LOAD_FACTORY_DEFAULTS) & Chr(Address) & Chr(Site) & Chr(ScaleSpeed(PanSpeed)) & Chr(ScaleSpeed(TiltSpeed)) & Chr(GetPTZFByte()) & Data & Chr(254)

            Communications.Transmit(Data)

        End Sub

        ''' <summary>
        ''' Sets only the tilt flags and speed; pan, zoom and focus flags left on by earlier calls
        ''' stay on, so the frame sent here moves every axis that is still enabled.
        ''' </summary>
        Public Sub Up(ByVal Speed As Integer) Implements Control.Up
            TiltOn = True
            TiltDown = False
            TiltSpeed = Speed
            ManualControl()
        End Sub

        ''' <summary>
        ''' TiltDown True selects bit 8 in GetPTZFByte instead of bit 4.
        ''' </summary>
        Public Sub Down(ByVal Speed As Integer) Implements Control.Down
            TiltOn = True
            TiltDown = True
            TiltSpeed = Speed
            ManualControl()
        End Sub

        ''' <summary>
        ''' PanRight False selects bit 1; the speed is stored raw and scaled only when Send builds
        ''' the frame.
        ''' </summary>
        Public Sub Left(ByVal Speed As Integer) Implements Control.Left
            PanOn = True
            PanRight = False
            PanSpeed = Speed
            ManualControl()
        End Sub

        ''' <summary>
        ''' PanRight True selects bit 2; Left and Right share PanSpeed, so the latest call decides
        ''' the speed.
        ''' </summary>
        Public Sub Right(ByVal Speed As Integer) Implements Control.Right
            PanOn = True
            PanRight = True
            PanSpeed = Speed
            ManualControl()
        End Sub

        ''' <summary>
        ''' Clears the pan, tilt, zoom and focus enables so the direction byte becomes 0, then sends
        ''' the frame. Directions and speeds stay stored, so the stop frame still carries the last
        ''' speeds, each at least 1.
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
        ''' Zoom has no speed of its own; the frame carries whatever pan and tilt speeds were last
        ''' stored.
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
        ''' Besides setting bit 64, ticks the manual-focus radio on AuxQuickStart so the form shows
        ''' focus under manual control; focus stays enabled until StopMic.
        ''' </summary>
        Public Sub FocusNear() Implements Control.FocusNear
            FocusOn = True
            FocusFarBit = False
            AuxQuickStart.ManualFocusRadio.Checked = True
            ManualControl()
        End Sub

        ''' <summary>
        ''' Same as FocusNear, but with bit 128.
        ''' </summary>
        Public Sub FocusFar() Implements Control.FocusFar
            FocusOn = True
            FocusFarBit = True
            AuxQuickStart.ManualFocusRadio.Checked = True
            ManualControl()
        End Sub

        ''' <summary>
        ''' Iris uses fixed command bytes, 67 to open and 3 to close, rather than direction bits,
        ''' and the byte is sent before the manual-iris radio is ticked.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            PhotoscanCommand(67)
            AuxQuickStart.ManualIrisRadio.Checked = True
        End Sub

        Public Sub IrisClose() Implements Control.IrisClose
            PhotoscanCommand(3)
            AuxQuickStart.ManualIrisRadio.Checked = True
        End Sub

        ''' <summary>
        ''' Sends command byte 4, the same byte AutoFocus sends.
        ''' </summary>
        Public Sub AutoIris() Implements Control.AutoIris
            PhotoscanCommand(4)
        End Sub

        Public Sub ManualIris() Implements Control.ManualIris

        End Sub

        Public Sub AutoFocus() Implements Control.AutoFocus
            PhotoscanCommand(4)
        End Sub

        Public Sub ManualFocus() Implements Control.ManualFocus

        End Sub

        ''' <summary>
        ''' Reads the checkbox rather than taking a parameter, so the checkbox must already show the
        ''' wanted state: checked sends 66, unchecked sends 2.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper
            If AuxQuickStart.WiperCheck.Checked = True Then
                PhotoscanCommand(66)
            Else
                PhotoscanCommand(2)
            End If
        End Sub

        Public Sub PTZScale() Implements Control.PTZScale

        End Sub
        Public Sub Washer() Implements Control.Washer
            ' Checked sends 1; unchecked sends 0, the same payload ManualControl uses.
            If AuxQuickStart.WasherCheck.Checked = True Then
                PhotoscanCommand(1)
            Else
                PhotoscanCommand(0)
            End If
        End Sub

        Public Sub IR() Implements Control.IR
            ' Checked sends 69, unchecked sends 5.
            If AuxQuickStart.IRCheck.Checked = True Then
                PhotoscanCommand(69)
            Else
                PhotoscanCommand(5)
            End If
        End Sub

        Public Sub DigitalZoom() Implements Control.DigitalZoom

        End Sub

        Public Sub AutoPan() Implements Control.AutoPan
            ' Checked sends 25, unchecked sends 26.
            If AuxQuickStart.AutoPanCheck.Checked = True Then
                PhotoscanCommand(25)
            Else
                PhotoscanCommand(26)
            End If
        End Sub

        ''' <summary>
        ''' Each setting state has its own learned preset rather than a command byte; PanReverseOn
        ''' learns 194 and PanReverseOff learns 195, both above 16, so both leave as special frames
        ''' with function 63.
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
        ''' Enable uses 210 and disable uses 209, so for this pair the on preset is the higher
        ''' number.
        ''' </summary>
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
        ''' The text's characters go unchanged as the payload of a Send frame, so the frame is the
        ''' six header bytes, these 13 characters and 254, with the current speeds and direction
        ''' byte included as in any Send.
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

        Public Sub GetTempHumidity() Implements Control.GetTempHumidity

        End Sub

        Public Sub GetTimers() Implements Control.GetTimers

        End Sub

        Public Sub ClearStatistics() Implements Control.ClearStatistics

        End Sub

        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

        End Sub

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub

        ''' <summary>
        ''' Alarm n learns preset 49 + n, so alarm 1 is 50 and alarm 8 is 57; since AlarmNo is a
        ''' Byte, every result is 49 or more and takes the special-frame path.
        ''' </summary>
        Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
            LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
        End Sub

        Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

        End Sub

        Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

        End Sub

        ''' <summary>
        ''' Learns preset 62, sent as bytes 0 and 62 with function 63.
        ''' </summary>
        Public Sub LearnWashPos() Implements Control.LearnWashPos
            LearnPreset(WASHWIPE_PRESET)
        End Sub

        ''' <summary>
        ''' Passes the function-code constant 63 as a preset number; 63 is also the value of
        ''' AUTO_ALARM_GOTO_PRESET, so this learns preset 63 in a frame whose value bytes are 0 and
        ''' 63 and whose function code is also 63.
        ''' </summary>
        Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
            LearnPreset(PHOTOSCAN_SPECIAL_LEARN_PRESET)
        End Sub

        ''' <summary>
        ''' Learns preset 98, sent as bytes 0 and 98.
        ''' </summary>
        Public Sub FindEndStops() Implements Control.FindEndStops
            LearnPreset(FIND_END_STOPS)
        End Sub
        ''' <summary>
        ''' Learns preset 99; the text lines that come back are picked up by ReceiveData, which
        ''' fills Camset.BootMessage and may set Camset.CurrentAddress from the ID line.
        ''' </summary>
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
        ''' Soft limits are learned as presets 200 and 201; the non-dwell zone methods below have
        ''' empty bodies.
        ''' </summary>
        Public Sub SSTopLeft() Implements Control.SSTopLeft
            LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
        End Sub

        Public Sub SSBottomRight() Implements Control.SSBottomRight
            LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
        End Sub

        Public Sub NDZTopLeft() Implements Control.NDZTopLeft

        End Sub

        Public Sub NDZBottomRight() Implements Control.NDZBottomRight

        End Sub

        ''' <summary>
        ''' Masks on learns PRIVACY_REPLACE_ALL (232) and masks off learns PRIVACY_UNCOVER_ALL
        ''' (233), both inside the 221 to 235 privacy block.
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
            LearnPreset(PRIVACY_ERASE_ALL)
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

        ''' <summary>
        ''' Learns PRIVACY_INIT_PARAMETER (222), which is separate from the whole-unit
        ''' LoadFactoryDefaults that learns 255.
        ''' </summary>
        Public Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults
            LearnPreset(PRIVACY_INIT_PARAMETER)
        End Sub

        Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

        End Sub

        Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

        End Sub

        Public Sub ToggleCaptions() Implements Control.ToggleCaptions

        End Sub

        Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

        End Sub

        Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

        End Sub

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

        End Sub

        ''' <summary>
        ''' Uses GotoPreset, not LearnPreset, so preset 85 goes out with function 79 as bytes 0 and
        ''' 85.
        ''' </summary>
        Public Sub DisplayMenu() Implements Control.DisplayMenu
            GotoPreset(MENU_ON_PRESET)
        End Sub

        ''' <summary>
        ''' Goes to preset 86 the same way, as bytes 0 and 86 with function 79.
        ''' </summary>
        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis
            GotoPreset(START_UP_TEST_PRESET)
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
        ''' Ignores TourNumber and always sends command byte 71.
        ''' </summary>
        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
            PhotoscanCommand(71)
        End Sub

        ''' <summary>
        ''' Only patterns 1 and 2 are handled: pattern 1 goes to preset 87 and pattern 2 to preset
        ''' 90; any other number sends nothing.
        ''' </summary>
        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_PLAY_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_PLAY_PRESET)
            End If
        End Sub

        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        End Sub

        ''' <summary>
        ''' Recording starts with preset 89 or 92; the play, stop and record presets of each pattern
        ''' are consecutive numbers.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            If TourNumber = 1 Then
                GotoPreset(PATTERN_ONE_RECORD_PRESET)
            ElseIf TourNumber = 2 Then
                GotoPreset(PATTERN_TWO_RECORD_PRESET)
            End If
        End Sub

        ''' <summary>
        ''' Stops with preset 88 or 91; any other TourNumber sends nothing.
        ''' </summary>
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
        ''' Clamps out-of-range input to 1 (anything above 253 or below 1), writes 1 back to
        ''' MicSettings.NewAddress and shows a message, then sends function 31 with the new address
        ''' as given; 200 goes out as bytes 1 and 72. The frame itself still carries the current
        ''' address, less 1, to reach the unit.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

            ChangeAddress = False

            If NewAddress > 253 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", vbOKOnly, "Info")
            ElseIf NewAddress < 1 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too low, setting to 1", vbOKOnly, "Info")
            End If

            PhotoscanSpecialCommand(PHOTOSCAN_SPECIAL_ADDRESS, NewAddress)

            ' Reached whenever the method runs to the end, including when PhotoscanSpecialCommand
            ' showed its message and sent nothing because the current address or site was zero.
            ChangeAddress = True

        End Function

        Public Sub ResetMic() Implements Control.ResetMic

        End Sub

        ''' <summary>
        ''' Learns preset 255, split into bytes 1 and 127.
        ''' </summary>
        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
            LearnPreset(LOAD_FACTORY_DEFAULTS)
        End Sub

        ''' <summary>
        ''' Packs protocol and baud rate into one byte: protocol number 1 to 10 in the low bits (0
        ''' for a name not listed), plus the baud rate in steps of 32, from 32 for 1200 up to 192
        ''' for 38400, and 0 for any other rate. Names must match exactly under the default Option
        ''' Compare Binary. Example: "Pelco D" at "9600" gives 3 + 128 = 131, sent with function 95
        ''' as bytes 1 and 3. The largest sum, 10 + 192, fits in the Byte.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

            Dim Value As Byte

            Value = 0

            Select Case Protocol
                Case "FV"
                    Value = 1
                Case "Bosch"
                    Value = 2
                Case "Pelco D"
                    Value = 3
                Case "Pelco P"
                    Value = 4
                Case "VCL"
                    Value = 5
                Case "AD"
                    Value = 6
                Case "Kalatel"
                    Value = 7
                Case "Panasonic"
                    Value = 8
                Case "Vicon"
                    Value = 9
                Case "Photoscan"
                    Value = 10
            End Select

            Select Case BaudRate
                Case "1200"
                    Value = Value + 32
                Case "2400"
                    Value = Value + 64
                Case "4800"
                    Value = Value + 96
                Case "9600"
                    Value = Value + 128
                Case "19200"
                    Value = Value + 160
                Case "38400"
                    Value = Value + 192
                Case Else
                    Value = Value + 0
            End Select

            PhotoscanSpecialCommand(PHOTOSCAN_SPECIAL_PROTOCOL, Value)

            ' Waits with Camset.Delay(500) after sending, and only then moves Camset's baud and
            ' protocol selections to the new values, so the local selection follows the command.
            Camset.Delay(500)

            Camset.CamsetBaudRateList.SelectedItem = BaudRate
            Camset.ProtocolList.SelectedItem = Protocol

        End Sub

        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        End Sub

        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

        End Sub

        'thermal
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
        ''' Reads the text as two-digit hex bytes separated by any character that is not a digit or
        ''' A to F. Each pair must be exactly two characters and, as a number, from 21 to 126;
        ''' otherwise a message is shown and nothing is sent. Example: "41 42" becomes the payload
        ''' "AB", which goes out through Send.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim Loopy As Integer
            Dim CommandByte As String = Nothing

            Data = Nothing

            For Loopy = 1 To Len(Command)
                ' IsNumeric on one character accepts the digits 0 to 9; Like "[A-F]" is
                ' case-sensitive under the default Option Compare Binary, so lowercase letters
                ' count as separators.
                If IsNumeric((Mid(Command, Loopy, 1))) Or Mid(Command, Loopy, 1) Like "[A-F]" Then
                    CommandByte = CommandByte & Mid(Command, Loopy, 1)
                Else
                    ' Reached at each separator: a leading separator, two separators in a row, or
                    ' a group of one or three digits fails this check.
                    If Len(CommandByte) <> 2 Then
                        MsgBox("Incorrectly Formated Command", vbOKOnly, "Info")
                        Exit Sub
                    End If
                    ' The range check is on the decimal value, 21 to 126, which is &H15 to &H7E,
                    ' so pairs such as "14" or "7F" are refused.
                    If Val("&H" & CommandByte) >= 21 And Val("&H" & CommandByte) <= 126 Then
                        Data = Data & Chr(Val("&H" & CommandByte))
                        CommandByte = Nothing
                    Else
                        MsgBox("Invalid Hex Values", vbOKOnly, "Info")
                        Exit Sub
                    End If
                End If

            Next

            ' The last pair has no separator after it, so it is checked here; a trailing separator
            ' leaves nothing in CommandByte and the whole command is rejected.
            If Len(CommandByte) <> 2 Then
                MsgBox("Incorrectly Formated Command", vbOKOnly, "Info")
                Exit Sub
            End If

            If Val("&H" & CommandByte) >= 21 And Val("&H" & CommandByte) <= 126 Then
                Data = Data & Chr(Val("&H" & CommandByte))
                CommandByte = Nothing
                Send(Data)
            Else
                MsgBox("Invalid Hex Values", vbOKOnly, "Info")
                Exit Sub
            End If

        End Sub

        ''' <summary>
        ''' Puts the forms into the state this mount type supports: opens the port at 2400 baud,
        ''' even parity, 8 data bits and 1 stop bit, enables the motion, preset, privacy, setting
        ''' and direct-command controls, and disables groups such as thermal, captions, Sony set,
        ''' motor test, temperature timers and comms testing.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm

            ' EnableListChanges stays False for the whole setup and is restored as the last step,
            ' so the list selections made below happen while it is off.
            Camset.EnableListChanges = False

            ' 2400 baud matches the item selected in CamsetBaudRateList further down.
            Camset.SetupCommPort(2400, System.IO.Ports.Parity.Even, 8, 1)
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


            AuxQuickStart.MenuButton.Enabled = True
            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True

            AuxQuickStart.OnScreenDataCheck.Enabled = False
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
            Camset.ResetMICToolStripMenuItem.Enabled = False


            MicSettings.NewAddress.Enabled = True

            Camset.CurrentAddress.Enabled = True
            ' The site is part of every frame, so the site box and its label are shown and enabled
            ' alongside the address.
            Camset.SiteText.Visible = True
            Camset.SiteText.Enabled = True
            Camset.SiteLabel.Visible = True


            Camset.CamsetBaudRateList.Enabled = True

            ' The baud list is rebuilt with the six rates SetMicComms can encode, and 2400 is then
            ' selected to match the port.
            Camset.CamsetBaudRateList.Items.Clear()

            Camset.CamsetBaudRateList.Items.Add("1200")
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.Items.Add("19200")
            Camset.CamsetBaudRateList.Items.Add("38400")


            Camset.CamsetBaudRateList.SelectedItem = "2400"

            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = True


            MicSettings.MicProtocolList.Enabled = True

            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False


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

            SettingsIRLowlight.MaxGainList.Enabled = False
            SettingsIRLowlight.MinShutterList.Enabled = False

            DefaultLoader.LoadFactoryDefaults.Enabled = True

            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True
            ' Positions 1 to 8 are enabled and 9 to 12 disabled; LearnMultiAlarmPos maps alarm n
            ' to preset 49 + n.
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

            ' The automatic test mode is checked before both radios are disabled, so the analyser
            ' is left on auto.
            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = False
            RotationAnalyser.TestModeManualRadio.Enabled = False
            RotationAnalyser.RotationAnalyserStart.Enabled = False
            RotationAnalyser.RotationAnalyserStop.Enabled = False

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
            SettingsPrivacy.PrivacySaveButton.Enabled = True

            PrivacyDirectCommands.PrivacySendCommandButton.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = False
            PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = False

            Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = False
            Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = False

            ' The inverted mounting options are disabled; PrivacyConfigurationInverted and
            ' PrivacyConfigurationInvertedIR have empty bodies, while upright and canted learn
            ' presets 182 and 183.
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

            TemperatureTimers.ClearStatsButton.Enabled = False

            SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            SettingsSerialNumber.SerialNoText.Enabled = False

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

            ' Restored only after every list change above has been made.
            Camset.EnableListChanges = True

        End Sub

        Public Sub GetMicStatus() Implements Control.GetMicStatus

        End Sub

        ''' <summary>
        ''' Auto-home modes are chosen by learning one preset each: 204 for preset, 205 for tour,
        ''' 215 for pattern and 206 for off.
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

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand

        End Sub

        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand


        End Function

        ''' <summary>
        ''' Camera command n goes to preset 239 + n, so 1 becomes 240, sent through GotoPreset as
        ''' bytes 1 and 112 with function 79.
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
        ''' Illumination uses presets 178 and 179, separate from the photocell pair 192/193 and the
        ''' auto IR pair 196/197.
        ''' </summary>
        Public Sub IRIlluminationOn() Implements Control.IRIlluminationOn
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Upright learns 182 and canted learns 183 from the privacy mounting group.
        ''' </summary>
        Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
            LearnPreset(PRIVACY_UPRIGHT_PRESET)
        End Sub

        Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
            LearnPreset(PRIVACY_CANTED_PRESET)
        End Sub

        Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
        End Sub

        Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
        End Sub

        ''' <summary>
        ''' Electronic flip uses presets 180 and 181, separate from the picture flip pair 188/189
        ''' used by ImageFlipOn and ImageFlipOff.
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

        ''' <summary>
        ''' Clamps to 1 to 16 the same way ChangeAddress clamps addresses, writing 1 back to
        ''' MicSettings.SiteText, then sends function 47 with the new site. Camset.SiteText is not
        ''' changed, so later frames keep using the site shown there until it is edited.
        ''' </summary>
        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

            If NewSite > 16 Then
                NewSite = 1
                MicSettings.SiteText.Text = 1
                MsgBox("Site value too high, setting to 1", vbOKOnly, "Info")
            ElseIf NewSite < 1 Then
                NewSite = 1
                MicSettings.SiteText.Text = 1
                MsgBox("Site value too low, setting to 1", vbOKOnly, "Info")
            End If

            PhotoscanSpecialCommand(PHOTOSCAN_SPECIAL_SITE, NewSite)
        End Sub


    End Class

End Module
