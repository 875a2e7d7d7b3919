' Drives a pan-tilt camera head over a serial link by implementing the Control interface for one
' byte-framed protocol. Motion calls set persistent pan, tilt, zoom and focus flags and speeds and
' then send an empty motion frame, while other calls pass one or more single command bytes through
' PhotoscanCommand. Every frame transmitted here is built in Send from the address and site text
' boxes, the scaled speeds, the function byte that GetPTZFByte rebuilds from the flags, the
' payload and a closing &HFE. ReceiveData is fed one byte at a time, splits the stream on
' linefeeds and writes boot text or length-counted replies into Camset. SetupForm fixes the port
' at 2400 baud with even parity and sets which controls on the other forms are usable.
Option Strict Off
Option Explicit On

Module Photoscan_MIC_400_Module

Public Class Photoscan_MIC_400

    Implements Control

    'common variables
    Dim Data As String
    Dim HexSpeed As String
    ''' <summary>
    ''' Direction state read by GetPTZFByte on every frame. Each *On flag says whether that axis
    ''' moves and its partner picks the direction bit. They stay set between frames until StopMic
    ''' clears them, so Right followed by Up sends both the pan and the tilt bit (2 + 4 = 6) in
    ''' every later frame.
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

    'used for receive data
    Private Response As String
    ''' <summary>
    ''' Last byte ReceiveData handled. A value of 10 here marks the next byte as the start of a
    ''' message, and for replies it also supplies the first stored character and, at the fifth byte,
    ''' the high hex digit of the length field.
    ''' </summary>
    Private PreviousByte As Byte
    ''' <summary>
    ''' One of the MessageType constants. While it is MessageTypeNothing, incoming bytes are dropped
    ''' unless they directly follow a linefeed.
    ''' </summary>
    Private MessageType As Byte
    ''' <summary>
    ''' Bytes of the current message counted so far. For replies this includes the linefeed that
    ''' preceded the message, because Response is seeded with it.
    ''' </summary>
    Private ReceiveCount As Integer
    ''' <summary>
    ''' Expected reply length, taken from the fourth and fifth stored bytes. It is compared with
    ''' ReceiveCount after every reply byte.
    ''' </summary>
    Private ResponseLength As Integer
    ''' <summary>
    ''' Set True once a reply reaches ResponseLength. Cleared again at each linefeed.
    ''' </summary>
    Private ResponseSaved As Boolean

    Private PotTestControl As Integer
    Private CommsDirection As Byte = 2
    Private StartCommsSelection As Integer
    Private TestCancelled As Boolean
    'this is for process data from mimic pots
    Private XPos As Integer

    ''' <summary>
    ''' Upper preset number accepted by GotoPreset and LearnPreset and upper site accepted by
    ''' ChangeSite; MaxPreset reports it. Inside ProgramPresetTour a parameter with the same name
    ''' hides it.
    ''' </summary>
    Const MaxPresetNo = 16
    Const MessageTypeNothing = 0
    Const MessageTypeBoot = 1
    Const MessageTypeReply = 2
    ''' <summary>
    ''' Upper bound used by ScaleSpeed when clamping speeds, and by ChangeAddress when clamping new
    ''' addresses. Send itself accepts current addresses up to 253.
    ''' </summary>
    Const MaxSpeed = 127                        ' photoscan uses 0x00 to 0x7F for speed values
    Const HOME_POSITION = 1
    ''' <summary>
    ''' WASHWIPE_PRESET is the byte WashWipeOn sends. AUTO_ALARM_GOTO_PRESET (&amp;H3F) is sent by
    ''' WashWipeOff as a payload, and GetPTZFByte also returns it as the function byte of a
    ''' set-address frame.
    ''' </summary>
    Const WASHWIPE_PRESET = &H3E
    Const AUTO_ALARM_GOTO_PRESET = &H3F
    ''' <summary>
    ''' Sent by SetAutoHomePreset as its command byte (decimal 50).
    ''' </summary>
    Const MULTI_ALARM_PRESET = 50               '&H32
    Const FIND_END_STOPS = &H62
    Const SHOW_STARTUP_MESS = &H63
    Const IR_ILLUMINATION_ON_PRESET = &HB2
    Const IR_ILLUMINATION_OFF_PRESET = &HB3
    Const TILT_PRESET = &HB4
    Const STOP_TILT_PRESET = &HB5
    Const CAM_SCI_38k4_PRESET = &HB6
    Const CAM_SCI_96_PRESET = &HB8
    Const CAM_SCI_19k2_PRESET = &HB7
    Const VISCA_38k4_PRESET = &HB9
    Const VISCA_19k2_PRESET = &HBA
    Const VISCA_96_PRESET = &HBB
    Const PICTURE_FLIP_MIRROR_ON_PRESET = &HBC
    Const PICTURE_FLIP_MIRROR_OFF_PRESET = &HBD
    Const TILT_REVERSE_ON_PRESET = &HBE
    Const TILT_REVERSE_OFF_PRESET = &HBF
    Const PHOTOCELL_IR_ON_PRESET = &HC0
    Const PHOTOCELL_IR_OFF_PRESET = &HC1
    Const PAN_REVERSE_ON_PRESET = &HC2
    Const PAN_REVERSE_OFF_PRESET = &HC3
    Const AUTO_IR_ON_PRESET = &HC4
    Const AUTO_IR_OFF_PRESET = &HC5
    Const INTERMITANT_WIPE_ON_PRESET = &HC6
    Const INTERMITANT_WIPE_OFF_PRESET = &HC7
    Const SOFTLIMIT_TOP_LEFT_PRESET = &HC8
    Const SOFTLIMIT_BOTTOM_RIGHT_PRESET = &HC9
    Const NONDWELL_TOP_LEFT_PRESET = &HCA
    Const NONDWELL_BOTTOM_RIGHT_PRESET = &HCB
    Const AUTOHOME_PRESET1_PRESET = &HCC
    Const AUTOHOME_SEQUENCE_PRESET = &HCD
    Const AUTOHOME_OFF_PRESET = &HCE
    Const MULTI_ALARM_ON_PRESET = &HCF
    Const MULTI_ALARM_OFF_PRESET = &HD0
    Const DIGITAL_ZOOM_DISABLE = &HD1
    Const DIGITAL_ZOOM_ENABLE = &HD2
    Const SET_TOUR1_PRESET = &HD3
    Const SET_TOUR6_PRESET = &HD8
    Const AUTOFLIP_ON_PRESET = &HD9
    Const AUTOFLIP_OFF_PRESET = &HDA
    Const WASHWIPE_ON_PRESET = &HDB
    Const WASHWIPE_OFF_PRESET = &HDC
    Const PRIVACY_PRESET_START = &HDD
    Const PRIVACY_PRESET_END = &HEB
    Const PRIVACY_SET_WHOLE = &HEB
    Const PRIVACY_CLEAR_WHOLE = &HEA
    Const PRIVACY_UNCOVER_ALL = &HE9
    Const PRIVACY_REPLACE_ALL = &HE8
    Const PRIVACY_SHOW_STYLE = &HE7
    Const PRIVACY_HIDE_STYLE = &HE6
    Const PRIVACY_SET_STYLE = &HE5
    Const PRIVACY_SET_CENTRAL = &HE4
    Const PRIVACY_CLEAR_CENTRAL = &HE3
    Const PRIVACY_SHOW_CURSOR = &HE2
    Const PRIVACY_HIDE_CURSOR = &HE1
    Const PRIVACY_SAVE_PARAMETER = &HE0
    Const PRIVACY_LOAD_PARAMETER = &HDF
    Const PRIVACY_INIT_PARAMETER = &HDE
    Const PRIVACY_SET_CURSOR = &HDD
    Const AUTO_ALARM_ON_PRESET = &HEC
    Const AUTO_ALARM_OFF_PRESET = &HED
    Const AUTO_LOWLIGHT_ON_PRESET = &HEE
    Const AUTO_LOWLIGHT_OFF_PRESET = &HEF
    ''' <summary>
    ''' Base value for CallSonySetPreset, which adds PresetNumber - 1 to it.
    ''' </summary>
    Const CAMERA_COMMAND_PRESET1 = &HF0
    Const CAMERA_COMMAND_PRESET10 = &HFA
    Const CAMERA_RECALIBRATE_PRESET = &HFB
    ''' <summary>
    ''' Besides its name, this value (&amp;HFF) is the first byte of every frame Send builds.
    ''' </summary>
    Const RESET_PRESETS_PRESET = &HFF

    ''' <summary>
    ''' Single-bit masks. The values restart at 1 after &amp;H80, so each run of eight covers the
    ''' bits of a separate byte.
    ''' </summary>
    Const GET_MIC_SETTINGS_AUTO_IRIS = 1
    Const GET_MIC_SETTINGS_AUTO_FOCUS = 2
    Const GET_MIC_SETTINGS_PTZ_SCALE = 4
    Const GET_MIC_SETTINGS_PAN_REVERSE = 8
    Const GET_MIC_SETTINGS_TILT_REVERSE = &H10
    Const GET_MIC_SETTINGS_IMAGE_FLIP = &H20
    Const GET_MIC_SETTINGS_WASHWIPE = &H40
    Const GET_MIC_SETTINGS_AUTO_ALARM = &H80
    Const GET_MIC_SETTINGS_MULTI_ALARM = 1
    Const GET_MIC_SETTINGS_PHOTOCELL = 2
    Const GET_MIC_SETTINGS_CAMERA_PWR_ON = 4
    Const GET_MIC_SETTINGS_DIGITAL_ZOOM = 8
    Const GET_MIC_SETTINGS_AUTOFLIP = &H10
    Const GET_MIC_SETTINGS_AUTO_IR = &H20
    Const GET_MIC_SETTINGS_AUTO_LOWLIGHT = &H40
    Const GET_MIC_SETTINGS_AUTOHOME = &H80
    Const GET_MIC_SETTINGS_HOME_TO_PRESET = 1
    ''' <summary>
    ''' Raw speed values stored by Left/Right and Up/Down and scaled by ScaleSpeed each time a frame
    ''' is built. They are never cleared, so command frames carry the last speeds used. Before any
    ''' movement they are 0, which ScaleSpeed raises to 1.
    ''' </summary>
    Private PanSpeed As Integer
    Private TiltSpeed As Integer
    ''' <summary>
    ''' One-shot flags that make GetPTZFByte return a special function byte for exactly one frame.
    ''' GetPTZFByte checks them before the motion flags and clears them as it reads them.
    ''' </summary>
    Private SetAddress As Boolean = False
    Private SetSite As Boolean = False

    'learn home position
    Sub LearnHomePosition() Implements Control.LearnHomePosition

        ' Home is stored as preset 1, so this sends command byte &H5F + 1 = &H60.
        LearnPreset(HOME_POSITION)

    End Sub

    Function GetPosition() As MICPosition Implements Control.GetPosition

    End Function

    Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

    End Sub

    Sub PotTest() Implements Control.PotTest

    End Sub

    ''' <summary>
    ''' Byte-at-a-time receive state machine. A linefeed closes the current message. The byte after
    ''' a linefeed opens either boot text (if it is a carriage return) or a reply whose length is
    ''' encoded in its own header. Boot text updates the boot message and current address boxes;
    ''' complete replies are dumped as hex to the receive status label.
    ''' </summary>
    Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
        Dim Number As Integer = 0
        Dim LineNumberString As String = ""
        Dim j As Integer
        ' Every byte is logged to the data monitor as hex before any framing, so bytes that the
        ' state machine drops still appear there.
        Communications.Receive(CharToHex(Receive))

        ' A linefeed ends whatever message is in progress, including a reply that has not reached
        ' ResponseLength. The linefeed itself is not stored. Execution continues below with
        ' MessageType reset, so it falls through to the PreviousByte update and the next byte is
        ' treated as the first byte of a new message.
        If Receive = 10 Then    'linefeed received = end of message
            If MessageType = MessageTypeBoot Then
                ' InStr gives the position of the "I", so Number + 5 is the colon. The loop reads
                ' the three characters after the colon and keeps only digits. For example, "ID is:
                ' 42" yields a space, then "4", then "2", giving "42". When the marker is absent,
                ' Number is 0, the address box is left alone, and the text is appended to what is
                ' already shown.
                Number = InStr(Response, "ID is:")
                If Number > 0 Then
                    'extract current address from boot message
                    For j = 1 To 3
                        If Mid(Response, Number + 5 + j, 1) Like "[0-9]" Then
                            LineNumberString = LineNumberString & Mid(Response, Number + 5 + j, 1)
                        End If
                    Next j
                    'now clear the boot message box
                    Camset.BootMessage.Text = ""
                    'put address in current address box
                    Camset.CurrentAddress.Text = (LineNumberString)
                End If
                'now add back in the latest response
                Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbCrLf
            End If

            ' Clearing here means each message starts from an empty Response. Boot text is only
            ' published at this point, never while it is still arriving.
            Response = ""
            ResponseSaved = False
            MessageType = MessageTypeNothing
        End If

        'is this first byte of each message
        If MessageType = MessageTypeNothing And PreviousByte = 10 Then
            ' A carriage return directly after a linefeed opens boot text. The carriage return is
            ' not stored, and ReceiveCount restarts at 0.
            If Receive = 13 Then    'carriage return received = boot message
                MessageType = MessageTypeBoot
                ReceiveCount = 0
            Else
                'otherwise it must be a reply message
                MessageType = MessageTypeReply

                'first two bytes are length of message
                Response = Chr(PreviousByte) & Chr(Receive)
                ' Response is seeded with the linefeed plus this byte, so the count starts at 2
                ' and the leading linefeed counts toward the length compared with ResponseLength.
                ReceiveCount = 2
            End If
            ' Leaving here skips the PreviousByte update, so PreviousByte stays 10 for this one
            ' byte. This has no effect because MessageType is no longer MessageTypeNothing when
            ' the next byte arrives.
            Exit Sub
        End If

        If MessageType = MessageTypeBoot Then
            ' Only printable bytes 32 to 127 are kept in boot text, so carriage returns and other
            ' control bytes vanish. ReceiveCount still counts every byte.
            If Receive >= 32 And Receive <= 127 Then
                Response = Response & Chr(Receive)
            End If
            ReceiveCount = ReceiveCount + 1
        End If

        If MessageType = MessageTypeReply Then
            Response = Response & Chr(Receive)
            ReceiveCount = ReceiveCount + 1

            ' At the fifth stored byte, the fourth and fifth bytes are read as two ASCII hex
            ' digits. For example, "1" then "4" gives &H14 = 20, so the reply is complete when 20
            ' bytes, including the leading linefeed, have been stored. Val stops at the first
            ' character that is not a hex digit.
            If ReceiveCount = 5 Then
                'this is the response message length in the egg processor
                ResponseLength = Val("&H" & Chr(PreviousByte) & Chr(Receive))
            End If

            ' The dump is written only when the count equals the length exactly. Bytes that arrive
            ' after that, before the next linefeed, are still appended but do not rewrite the
            ' label.
            If ReceiveCount = ResponseLength Then
                ResponseSaved = True

                Camset.ReceiveStatusLabel.Text = "Receive :: "

                For j = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & CharToHex(Asc(Mid(Response, j, 1))) & ","
                Next
            End If
        End If

        'defines the previous byte so we can check for end of message
        PreviousByte = Receive

    End Sub

    Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

    End Sub

    Function MaxPreset() As Integer Implements Control.MaxPreset

        ' The protocol addresses at most 16 presets.
        MaxPreset = MaxPresetNo

    End Function

    ''' <summary>
    ''' Preset n becomes command byte &amp;H1F + n, so preset 1 sends &amp;H20 and preset 16 sends
    ''' &amp;H2F. Values above 16 only show a message box and nothing is sent. There is no lower
    ''' bound check: preset 0 sends &amp;H1F.
    ''' </summary>
    Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

        If Preset <= MaxPresetNo Then
            PhotoscanCommand(&H1FS + Preset)
        Else
            MsgBox("Photoscan protocol only supports 16 preset positions", MsgBoxStyle.OkOnly, "Preset Error")
        End If

    End Sub

    ''' <summary>
    ''' Preset n becomes command byte &amp;H5F + n, so preset 1 sends &amp;H60 and preset 16 sends
    ''' &amp;H6F. Values above 16 show the same error box as GotoPreset.
    ''' </summary>
    Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

        If Preset <= MaxPresetNo Then
            PhotoscanCommand(&H5F + Preset)
        Else
            MsgBox("Photoscan protocol only supports 16 preset positions", MsgBoxStyle.OkOnly, "Preset Error")
        End If

    End Sub

    ''' <summary>
    ''' Builds the function byte that Send places in every frame. A pending set-address or set-site
    ''' request wins and is consumed. Otherwise the byte is the sum of one bit per active axis: left
    ''' 1, right 2, up 4, down 8, zoom in &amp;H10, zoom out &amp;H20, focus near &amp;H40, focus
    ''' far &amp;H80. Only one bit per axis can be set.
    ''' </summary>
    Function GetPTZFByte() As Byte
        Dim FunctionByte As Byte = 0

        'first check to see if this is set serial or address command - if it is, return the special ptzf byte
        If SetAddress = True Then
            SetAddress = False
            ' The set-address marker reuses the &H3F constant. Clearing the flag first makes it
            ' apply to this frame only.
            Return AUTO_ALARM_GOTO_PRESET
        End If
        If SetSite = True Then
            SetSite = False
            ' The set-site marker is &HF. It is likewise consumed by this one frame.
            Return &HF
        End If

        'reconstructs the ptzf byte for photoscan vcr protocol using set variables
        If PanOn = True Then
            If PanRight = True Then
                FunctionByte = FunctionByte + 2
            Else
                FunctionByte = FunctionByte + 1
            End If
        End If
        If TiltOn = True Then
            If TiltDown = True Then
                FunctionByte = FunctionByte + 8
            Else
                FunctionByte = FunctionByte + 4
            End If
        End If
        If ZoomOn = True Then
            If ZoomOutBit = True Then
                FunctionByte = FunctionByte + &H20
            Else
                FunctionByte = FunctionByte + &H10
            End If
        End If
        If FocusOn = True Then
            If FocusFarBit = True Then
                FunctionByte = FunctionByte + &H80
            Else
                FunctionByte = FunctionByte + &H40
            End If
        End If
        ' Example: Right, Down and ZoomOut all active gives 2 + 8 + &H20 = &H2A. After StopMic,
        ' with no flags pending, the result is 0.
        Return FunctionByte

    End Function

    ''' <summary>
    ''' Converts a 0 to 100 style speed into the protocol's 1 to 127 range. The Double product is
    ''' narrowed to Integer with the language's round-to-nearest conversion. For example, 10 gives
    ''' 12.7, which becomes 13.
    ''' </summary>
    Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

        'scales speed to max of 127 (7F hex) and min of 1
        ScaleSpeed = 1.27 * (SpeedPercent)
        ' Zero or negative input gives 1, so a frame never carries speed 0. Input above 100 is
        ' capped, for example 200 gives 254, which becomes 127.
        If ScaleSpeed < 1 Then ScaleSpeed = 1
        If ScaleSpeed > MaxSpeed Then ScaleSpeed = MaxSpeed

    End Function

    ''' <summary>
    ''' Motion is carried entirely in the header (speeds and function byte), so the payload is a
    ''' single zero byte. Every movement method and StopMic ends here.
    ''' </summary>
    Sub ManualControl()

        Data = Chr(0)
        Send(Data)

    End Sub

    ''' <summary>
    ''' Wraps a payload in the protocol frame and transmits it. If the address or site box is out of
    ''' range, it shows a message and sends nothing. In that case GetPTZFByte is never reached, so
    ''' pending set-address or set-site flags are left untouched.
    ''' </summary>
    Sub Send(ByVal Data As String)
        Dim AddByte As Byte
        Dim SiteByte As Byte

        'first error check the current address, pad data with current address byte and FF at end
        If Val(Camset.CurrentAddress.Text) < 1 Or Val(Camset.CurrentAddress.Text) > 253 Then
            ' Val reads the leading number, so empty or non-numeric text gives 0 and is rejected,
            ' while "12abc" is read as 12.
            MsgBox("Invalid address", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        'now error check the Site data too (0 - 16)
        If Val(Camset.SiteText.Text) < 0 Or Val(Camset.SiteText.Text) > 16 Then
            ' Empty site text gives 0 and is accepted, because the site range starts at 0.
            MsgBox("Invalid site", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If

        'if address is legal, translate it into Pelco D format for comms (address 1 = hex 00, address 2 = hex 01 etc.)
        AddByte = Val(Camset.CurrentAddress.Text - 1)

        'Now translate the site into a pelco byte
        SiteByte = Val(Camset.SiteText.Text)

        ' Frame: &HFF, address - 1, site, scaled pan speed, scaled tilt speed, function byte,
        ' payload, &HFE. For example, with address 5, site 0, Right pressed at 100 and tilt never
        ' used, ManualControl sends FF 04 00 7F 01 02 00 FE. GetPTZFByte is evaluated here, after
        ' both checks, so its one-shot flags are consumed only when a frame is actually built.
        Data = Chr(RESET_PRESETS_PRESET) & Chr(AddByte) & Chr(SiteByte) & Chr(ScaleSpeed(PanSpeed)) & Chr(ScaleSpeed(TiltSpeed)) & Chr(GetPTZFByte) & Data & Chr(&HFE)

        Communications.Transmit(Data)

    End Sub

    'Send PhotoScan VCR command
    Sub PhotoscanCommand(ByVal CommandByte As Byte)

        ' The command byte becomes the whole payload. The frame still carries the current speeds
        ' and function byte, so a command sent while the head is moving also repeats the motion
        ' bits.
        Data = Chr(CommandByte)
        Send(Data)

    End Sub

    ''' <summary>
    ''' Only the tilt fields are changed. Any pan, zoom or focus state set earlier remains in the
    ''' frame, which is how diagonal movement is sent.
    ''' </summary>
    Sub Up(ByVal Speed As Integer) Implements Control.Up

        TiltOn = True
        TiltDown = False
        TiltSpeed = Speed

        ManualControl()

    End Sub

    ''' <summary>
    ''' Same as Up with the down bit (8) selected instead of the up bit (4).
    ''' </summary>
    Sub Down(ByVal Speed As Integer) Implements Control.Down

        TiltOn = True
        TiltDown = True
        TiltSpeed = Speed

        ManualControl()

    End Sub

    ''' <summary>
    ''' Only the pan fields are changed. Tilt state from an earlier Up or Down stays active.
    ''' </summary>
    Sub Left(ByVal Speed As Integer) Implements Control.Left

        PanOn = True
        PanRight = False
        PanSpeed = Speed

        ManualControl()

    End Sub

    ''' <summary>
    ''' Same as Left with the right bit (2) selected instead of the left bit (1).
    ''' </summary>
    Sub Right(ByVal Speed As Integer) Implements Control.Right

        PanOn = True
        PanRight = True
        PanSpeed = Speed

        ManualControl()

    End Sub

    ''' <summary>
    ''' Clears every axis flag, so the next function byte is 0 unless a set-address or set-site flag
    ''' is pending. PanSpeed and TiltSpeed keep their last values.
    ''' </summary>
    Sub StopMic() Implements Control.StopMic

        PanOn = False
        TiltOn = False
        ZoomOn = False
        StopIris = True
        FocusOn = False

        ManualControl()

    End Sub

    ''' <summary>
    ''' Zoom has no speed field in the frame; only the &amp;H10 bit is set. ZoomOut selects &amp;H20
    ''' instead.
    ''' </summary>
    Sub ZoomIn() Implements Control.ZoomIn

        ZoomOn = True
        ZoomOutBit = False

        ManualControl()

    End Sub

    Sub ZoomOut() Implements Control.ZoomOut

        ZoomOn = True
        ZoomOutBit = True

        ManualControl()

    End Sub

    ''' <summary>
    ''' Focus near sets the &amp;H40 bit; FocusFar selects &amp;H80. Like the other axes, these stay
    ''' set until StopMic.
    ''' </summary>
    Sub FocusNear() Implements Control.FocusNear

        FocusOn = True
        FocusFarBit = False

        ManualControl()

    End Sub

    Sub FocusFar() Implements Control.FocusFar

        FocusOn = True
        FocusFarBit = True

        ManualControl()

    End Sub

    ''' <summary>
    ''' Iris is not part of the function byte. Open, close and auto iris are separate command bytes:
    ''' &amp;H43, &amp;H3 and &amp;H4.
    ''' </summary>
    Sub IrisOpen() Implements Control.IrisOpen

        PhotoscanCommand(&H43)

    End Sub

    Sub IrisClose() Implements Control.IrisClose

        PhotoscanCommand(&H3)

    End Sub

    Sub AutoIris() Implements Control.AutoIris

        PhotoscanCommand(&H4)

    End Sub

    Sub ManualIris() Implements Control.ManualIris

    End Sub

    Sub AutoFocus() Implements Control.AutoFocus

    End Sub

    Sub ManualFocus() Implements Control.ManualFocus

    End Sub

    ''' <summary>
    ''' Reads the checkbox at the moment of the call, so the form must update the checkbox before
    ''' invoking this. It sends 66 when checked and 2 when not.
    ''' </summary>
    Sub Wiper() Implements Control.Wiper

        If AuxQuickStart.WiperCheck.Checked Then
            'wiper on
            PhotoscanCommand(66)
        Else
            'wiper off
            PhotoscanCommand(2)
        End If

    End Sub

    Sub PTZScale() Implements Control.PTZScale

        ' Checkbox-driven like Wiper, sending 25 when checked and 26 when not.
        If AuxQuickStart.PTZScaleCheck.Checked Then
            'PTZScale on
            PhotoscanCommand(25)
        Else
            'PTZScale off
            PhotoscanCommand(26)
        End If

    End Sub

    Sub Washer() Implements Control.Washer

        ' Sends 1 when the washer box is checked and 0 when it is not.
        If AuxQuickStart.WasherCheck.Checked Then
            'washer on
            PhotoscanCommand(1)
        Else
            'washer off
            PhotoscanCommand(0)
        End If

    End Sub

    Sub IR() Implements Control.IR

        ' Sends 69 when checked and 5 when not. IRIlluminationOn and IRIlluminationOff use
        ' different bytes.
        If AuxQuickStart.IRCheck.Checked Then
            'IR illuminaton on
            PhotoscanCommand(69)
        Else
            'IR illumination off
            PhotoscanCommand(5)
        End If
    End Sub

    Sub DigitalZoom() Implements Control.DigitalZoom

    End Sub

    Sub AutoPan() Implements Control.AutoPan

        ' Sends the same byte pair as PTZScale, chosen from a different checkbox. SetupForm
        ' disables AutoPanCheck for this protocol.
        If AuxQuickStart.AutoPanCheck.Checked Then
            'AutoPan on
            PhotoscanCommand(25)
        Else
            'AutoPan off
            PhotoscanCommand(26)
        End If
    End Sub

    Sub PanReverseOn() Implements Control.PanReverseOn

        ' A single command byte with no matching off command; SetupForm relabels its radio button
        ' "Toggle" and hides the off button.
        PhotoscanCommand(&HF)

    End Sub

    Sub PanReverseOff() Implements Control.PanReverseOff

    End Sub

    Sub TiltReverseOn() Implements Control.TiltReverseOn

    End Sub

    Sub TiltReverseOff() Implements Control.TiltReverseOff

    End Sub

    Sub ImageFlipOn() Implements Control.ImageFlipOn

    End Sub

    Sub ImageFlipOff() Implements Control.ImageFlipOff

    End Sub

    Sub WashWipeOn() Implements Control.WashWipeOn

        ' The preset constant is sent as an ordinary command byte in the payload, not as a
        ' function byte.
        PhotoscanCommand(WASHWIPE_PRESET)

    End Sub

    Sub WashWipeOff() Implements Control.WashWipeOff

        ' Sends &H3F as the payload while the function byte keeps its normal value. Only
        ' set-address frames put &H3F in the function-byte position.
        PhotoscanCommand(AUTO_ALARM_GOTO_PRESET)

    End Sub

    Sub AutoAlarmOn() Implements Control.AutoAlarmOn

        ' Alarm and lighting features use adjacent on/off byte pairs: auto alarm &H40/&H41, multi
        ' alarm &H4C/&H4D, auto lowlight &H30/&H31, autoflip &H38/&H39, photocell IR &H52/&H53,
        ' auto IR &H50/&H51.
        PhotoscanCommand(&H40)

    End Sub

    Sub AutoAlarmOff() Implements Control.AutoAlarmOff

        PhotoscanCommand(&H41)

    End Sub

    Sub MultiAlarmOn() Implements Control.MultiAlarmOn

        PhotoscanCommand(&H4C)

    End Sub

    Sub MultiAlarmOff() Implements Control.MultiAlarmOff

        PhotoscanCommand(&H4D)

    End Sub

    Sub DigitalZoomOn() Implements Control.DigitalZoomOn

    End Sub

    Sub DigitalZoomOff() Implements Control.DigitalZoomOff

    End Sub

    Sub AutoLowlightOn() Implements Control.AutoLowlightOn

        PhotoscanCommand(&H30)

    End Sub

    Sub AutoLowlightOff() Implements Control.AutoLowlightOff

        PhotoscanCommand(&H31)

    End Sub

    Sub AutoFlipOn() Implements Control.AutoFlipOn

        PhotoscanCommand(&H38)

    End Sub

    Sub AutoFlipOff() Implements Control.AutoFlipOff

        PhotoscanCommand(&H39)

    End Sub

    Sub PhotocellIROn() Implements Control.PhotocellIROn

        PhotoscanCommand(&H52)

    End Sub

    Sub PhotocellIROff() Implements Control.PhotocellIROff

        PhotoscanCommand(&H53)

    End Sub

    Sub CameraPowerOn() Implements Control.CameraPowerOn

    End Sub

    Sub CameraPowerOff() Implements Control.CameraPowerOff

    End Sub

    Sub AutoIROn() Implements Control.AutoIROn

        PhotoscanCommand(&H50)

    End Sub

    Sub AutoIROff() Implements Control.AutoIROff

        PhotoscanCommand(&H51)

    End Sub

    Sub GetTempHumidity() Implements Control.GetTempHumidity

    End Sub

    Sub GetTimers() Implements Control.GetTimers

    End Sub

    Sub ClearStatistics() Implements Control.ClearStatistics

    End Sub

    Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

    End Sub

    Sub GetSerialNumber() Implements Control.GetSerialNumber

    End Sub

    Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos

        'multi-alarm setup
        PhotoscanCommand(&H4E)
        'alarm number max 15, lowest return on photoscan is 0x01 so must subtract 1
        PhotoscanCommand(AlarmNo - 1)

    End Sub

    Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter

    End Sub

    Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain

    End Sub

    Sub LearnWashPos() Implements Control.LearnWashPos

        ' Learn wash position is &H3C and learn alarm position is &H3D. Each stores the head's
        ' current position, so the head is positioned first with the movement calls.
        PhotoscanCommand(&H3C)

    End Sub

    Sub LearnAlarmPos() Implements Control.LearnAlarmPos

        PhotoscanCommand(&H3D)

    End Sub

    Sub FindEndStops() Implements Control.FindEndStops

        ' Single command byte &H36. RecalibrateNow likewise sends only &H35.
        PhotoscanCommand(&H36)

    End Sub

    Sub ShowBootMessage() Implements Control.ShowBootMessage

    End Sub

    Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

        ' A setup byte &H4F followed by a second frame whose payload is RelayData, unchanged. The
        ' form combines the relay options into that byte.
        PhotoscanCommand(&H4F)
        PhotoscanCommand(RelayData)

    End Sub

    Sub RecalibrateNow() Implements Control.RecalibrateNow

        PhotoscanCommand(&H35)

    End Sub

    Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

    End Sub

    Sub SSTopLeft() Implements Control.SSTopLeft

        ' Soft stop corners are &H1B for top left and &H1C for bottom right, each learned from the
        ' current head position.
        PhotoscanCommand(&H1B)

    End Sub

    Sub SSBottomRight() Implements Control.SSBottomRight

        PhotoscanCommand(&H1C)

    End Sub

    Sub NDZTopLeft() Implements Control.NDZTopLeft

    End Sub

    Sub NDZBottomRight() Implements Control.NDZBottomRight

    End Sub

    ''' <summary>
    ''' Every privacy-control action here is two frames: the prefix &amp;H3B, then the control byte.
    ''' The control bytes used are masks on 0, off 1, show style 2, hide style 3, set pixel 4, clear
    ''' pixel 5, whole screen 6, clear whole 7, crosshair on 8, off 9, save &amp;HA, defaults
    ''' &amp;HC, mask type &amp;HF.
    ''' </summary>
    Sub PhotoscanPrivacyControl(ByVal ControlByte As Byte)

        PhotoscanCommand(&H3B)
        PhotoscanCommand(ControlByte)

    End Sub

    Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn

        PhotoscanPrivacyControl(&H0)

    End Sub

    Sub PrivacyMasksOff() Implements Control.PrivacyMasksOff

        PhotoscanPrivacyControl(&H1)

    End Sub

    Sub PrivacyCrosshairOn() Implements Control.PrivacyCrosshairOn

        PhotoscanPrivacyControl(&H8)

    End Sub

    Sub PrivacyCrosshairOff() Implements Control.PrivacyCrosshairOff

        PhotoscanPrivacyControl(&H9)

    End Sub

    Sub PrivacyMaskWholeScreen() Implements Control.PrivacyMaskWholeScreen

        PhotoscanPrivacyControl(&H6)

    End Sub


    Sub PrivacyClearWholeScreen() Implements Control.PrivacyClearWholeScreen

        PhotoscanPrivacyControl(&H7)

    End Sub

    Sub PrivacySetCrosshair() Implements Control.PrivacySetCrosshair

        ' Wraps a set-pixel (4) between crosshair on (8) and crosshair off (9), which is six
        ' frames in total.
        PhotoscanPrivacyControl(&H8)
        PhotoscanPrivacyControl(&H4)
        PhotoscanPrivacyControl(&H9)

    End Sub

    Sub PrivacySetMaskType() Implements Control.PrivacySetMaskType

        PhotoscanPrivacyControl(&HF)

    End Sub

    Sub PrivacySetMaskPixel() Implements Control.PrivacySetMaskPixel

        PhotoscanPrivacyControl(&H4)

    End Sub

    Sub PrivacyClearMaskPixel() Implements Control.PrivacyClearMaskPixel

        PhotoscanPrivacyControl(&H5)

    End Sub

    Sub PrivacyShowMaskStyle() Implements Control.PrivacyShowMaskStyle

        ' Crosshair on, then show style. PrivacyHideMaskStyle mirrors this with hide style and
        ' then crosshair off.
        PhotoscanPrivacyControl(&H8)
        PhotoscanPrivacyControl(&H2)

    End Sub

    Sub PrivacyHideMaskStyle() Implements Control.PrivacyHideMaskStyle

        PhotoscanPrivacyControl(&H3)
        PhotoscanPrivacyControl(&H9)

    End Sub

    Sub PrivacySave() Implements Control.PrivacySave

        PhotoscanPrivacyControl(&HA)

    End Sub

    Sub PrivacyLoadfactoryDefaults() Implements Control.PrivacyLoadfactoryDefaults

        PhotoscanPrivacyControl(&HC)

    End Sub

    ''' <summary>
    ''' Generic two-byte privacy command: three frames, with prefix &amp;H3A (not &amp;H3B), then
    ''' Byte1, then Byte2. Both bytes are passed through unvalidated from the direct command form or
    ''' from the configuration methods below.
    ''' </summary>
    Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand

        'sends a privacy command in correct format for photoscan
        PhotoscanCommand(&H3A)
        PhotoscanCommand(Byte1)
        PhotoscanCommand(Byte2)

    End Sub

    Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

    End Sub

    Sub ToggleCaptions() Implements Control.ToggleCaptions

    End Sub

    Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

    End Sub

    Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation

    End Sub

    Sub OnScreenDataOn() Implements Control.OnScreenDataOn

        ' Sends the single command byte &H34.
        PhotoscanCommand(&H34)

    End Sub

    Sub OnScreenDataOff() Implements Control.OnScreenDataOff

        PhotoscanCommand(&H34)

    End Sub

    Sub DisplayMenu() Implements Control.DisplayMenu

    End Sub

    Sub SelfDiagnosis() Implements Control.SelfDiagnosis

    End Sub

    Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms

    End Sub

    Sub TestCamComms(ByVal Reps As Integer) Implements Control.TestCamComms

    End Sub

    Sub TestAlarmComms(ByVal Reps As Integer) Implements Control.TestAlarmComms

    End Sub

    Sub CancelCommsTest() Implements Control.CancelCommsTest

    End Sub

    Sub DetectMics() Implements Control.DetectMics

    End Sub

    Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

    End Sub

    Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

    End Sub

    Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

    End Sub

    Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

        PhotoscanCommand(&H47)

    End Sub

    Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour

    End Sub

    ''' <summary>
    ''' The MaxPresetNo parameter hides the class constant here, so the caller's tour length is
    ''' tested. A length of 4 selects byte 9, 8 selects 10 and 16 selects 11, and each is followed
    ''' by a second frame carrying &amp;HC. Any other length only shows the error box.
    ''' </summary>
    Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        'check either 4, 8 or 16 sequential presets are programmed then program tour
        If MaxPresetNo = 4 Or MaxPresetNo = 8 Or MaxPresetNo = 16 Then

            If MaxPresetNo = 4 Then
                PhotoscanCommand(9)
            ElseIf MaxPresetNo = 8 Then
                PhotoscanCommand(10)
            Else
                PhotoscanCommand(11)
            End If
            ' Sent for every accepted length, after the length byte.
            PhotoscanCommand(&HC)

        Else

            MsgBox("Photoscan protocol only supports fixed length tours of 4, 8 or 16 preset positions.  " & _
            "Please enter the correct value and try again.", MsgBoxStyle.OkOnly, "Error")

        End If

    End Sub

    Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern

    End Sub

    Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern

    End Sub

    Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint

    End Sub

    ''' <summary>
    ''' Clamps the new address to 1 when it is above 127 or below 1, writing the 1 back into the
    ''' NewAddress box. The frame is addressed using the current address box and carries &amp;H3F as
    ''' its function byte, with the new address as the payload. For example, changing from 5 to 9
    ''' sends FF 04 site pan tilt 3F 09 FE.
    ''' </summary>
    Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

        'if the address is out of bounds clamp it
        If NewAddress > MaxSpeed Then
            NewAddress = 1
            MicSettings.NewAddress.Text = 1
            MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
        ElseIf NewAddress < 1 Then
            NewAddress = 1
            MicSettings.NewAddress.Text = 1
            MsgBox("Address value too low, setting to 1", MsgBoxStyle.OkOnly, "Info")
        End If
        ' GetPTZFByte runs only after Send's address and site checks pass. If that frame is
        ' rejected, the flag is cleared below so later frames are unaffected.
        SetAddress = True  'tell the GetPTZFByte routine that the next command sent (speed 1) is the set serial command     
        PhotoscanCommand(NewAddress)
        SetAddress = False
        ' Returns True even when Send refused the frame because the current address or site was
        ' invalid.
        Return True

    End Function

    Sub ResetMic() Implements Control.ResetMic

    End Sub

    Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

    End Sub

    Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms

        ' Only this exact list text triggers a send. The payload is the three ASCII characters
        ' "q80" inside the normal frame; any other value sends nothing.
        If BaudRate = "Toggle 9600/4800" Then

            Data = "q80"
            Send(Data)

        End If

    End Sub

    Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

    End Sub

    Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

    End Sub

    'thermal commands - NONE
    Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter

    End Sub

    Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter

    End Sub

    Sub ThermalAutoGain() Implements Control.ThermalAutoGain

    End Sub

    Sub ThermalLowGain() Implements Control.ThermalLowGain

    End Sub

    Sub ThermalHighGain() Implements Control.ThermalHighGain

    End Sub

    Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn

    End Sub

    Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff

    End Sub

    Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto

    End Sub

    Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual

    End Sub

    Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram

    End Sub

    Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear

    End Sub

    Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright

    End Sub

    Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright

    End Sub

    Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual

    End Sub

    Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic

    End Sub

    Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot

    End Sub

    Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot

    End Sub

    Sub ThermalColourFusion() Implements Control.ThermalColourFusion

    End Sub

    Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1

    End Sub

    Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2

    End Sub

    Sub ThermalColourColour1() Implements Control.ThermalColourColour1

    End Sub

    Sub ThermalColourColour2() Implements Control.ThermalColourColour2

    End Sub

    Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire

    End Sub

    Sub ThermalColourSepia() Implements Control.ThermalColourSepia

    End Sub

    Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow

    End Sub

    Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow

    End Sub

    Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast

    End Sub

    Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness

    End Sub

    Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC

    End Sub

    Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod

    End Sub

    ''' <summary>
    ''' Parses text such as "41 42" or "41,42" into raw payload bytes, giving "AB", and sends them
    ''' through Send inside the normal frame. Hex digits accumulate until any other character acts
    ''' as a separator. Each group must be exactly two digits and lie between &amp;H15 and &amp;H7E.
    ''' The first error shows a message box and nothing is sent, even if earlier groups were valid.
    ''' </summary>
    Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
        Dim i As Integer
        Dim HoldHex As String = Nothing
        ' Data is a shared field; it is reset so bytes from an earlier command do not prefix this
        ' one.
        Data = Nothing

        'go through string concatenating characters until a valid hex is recognized
        For i = 1 To Len(Command)
            If IsNumeric(Mid(Command, i, 1)) Or Mid(Command, i, 1) Like "[A-F]" Then
                HoldHex = HoldHex & Mid(Command, i, 1)
            Else

                'if a non hex char is detected eg space, comma etc, check the data added so far is 2 characters and start over
                If Len(HoldHex) <> 2 Then
                    ' Every separator needs exactly two pending digits, so single digits, groups
                    ' of three, two separators in a row, or a leading separator are all rejected.
                    MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info") : Exit Sub
                End If

                'now check data is in range, convert it to character, add it to data and start looking for next value
                If Val("&H" & HoldHex) >= &H15 And Val("&H" & HoldHex) <= &H7E Then
                    ' Each accepted pair becomes one character; "41" becomes "A". HoldHex is
                    ' emptied to start the next pair.
                    Data = Data & Chr(Val("&H" & HoldHex))
                    HoldHex = Nothing
                Else
                    MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info") : Exit Sub
                End If
            End If
        Next

        'once finished looping, check remaining data to make sure it is a valid character before sending
        If Len(HoldHex) <> 2 Then
            ' The final pair has no separator after it, so it is checked here. A trailing
            ' separator or empty input leaves HoldHex empty and is rejected.
            MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info") : Exit Sub
        End If

        If Val("&H" & HoldHex) >= &H15 And Val("&H" & HoldHex) <= &H7E Then
            Data = Data & Chr(Val("&H" & HoldHex))
            HoldHex = Nothing
            ' The payload is framed with the current address, site, speeds and function byte like
            ' any other command.
            Send(Data)
        Else
            MsgBox("Invalid Hex Values", MsgBoxStyle.OkOnly, "Info") : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Configures the serial port and sets the enabled or visible state of controls across the
    ''' application's forms to match what this protocol implements. Only members prefixed with a dot
    ''' refer to Camset; the other forms are reached through their default instances.
    ''' </summary>
    Sub SetupForm() Implements Control.SetupForm

        'temporarily disable list changes
        With Camset
            ' List change handling is switched off while lists are rewritten below and is switched
            ' back on only by the last statement of the With block.
            .EnableListChanges = False
            ' 2400 baud, even parity, 8 data bits, 1 stop bit. This matches the single baud rate
            ' offered in CamsetBaudRateList further down.
            .SetupCommPort(2400, IO.Ports.Parity.Even, 8, 1)

            'Settings Control
            .ConfigureMicCommsButton.Enabled = True
            ' Soft stop buttons are enabled because SSTopLeft and SSBottomRight send command
            ' bytes. The non-dwell zone buttons are disabled because NDZTopLeft and NDZBottomRight
            ' send nothing.
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            SettingsControl.ClearNonDwellButton.Enabled = False
            SettingsControl.NDZBottomRightButton.Enabled = False
            SettingsControl.NDZTopLeftButton.Enabled = False

            ' Tours are limited to starting a preset tour and programming a fixed-length one. The
            ' recording, pattern and per-point dwell/speed inputs stay disabled.
            PresetsTours.StartTourButton.Enabled = True
            PresetsTours.PresetTourNumberText.Enabled = True

            PresetsTours.TourMethod2DwellText.Enabled = False
            PresetsTours.TourMethod2SpeedText.Enabled = False
            PresetsTours.TourMethod2PresetText.Enabled = False
            PresetsTours.StopRecordingTourButton.Enabled = False
            PresetsTours.AddTourPointButton.Enabled = False
            PresetsTours.StartRecordingTourButton.Enabled = False
            'settings presets tours
            PresetsTours.SetTourButton.Enabled = True
            PresetsTours.TourMethod1DwellText.Enabled = False

            'settings presets tours
            PresetsTours.TourMethod1PresetText.Enabled = True
            ' Preset controls are enabled, but GotoPreset and LearnPreset still reject numbers
            ' above 16.
            PresetsTours.LearnAllPresetsButton.Enabled = True
            PresetsTours.PresetNumberButton.Enabled = True
            PresetsTours.GotoPresetButton.Enabled = True
            PresetsTours.LearnPresetButton.Enabled = True
            PresetsTours.PresetNumberText.Enabled = True

            'adding back in older form code
            MicSettings.MicBaudRateList.Enabled = True
            ' Only the two-wire option is enabled.
            CamsetSettings.TwoWire.Enabled = True
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False
            AuxQuickStart.MenuButton.Enabled = False
            'Settings PTZ
            PTZControls.UpButton.Enabled = True
            PTZControls.ZoomOutButton.Enabled = True
            PTZControls.ZoomInButton.Enabled = True
            'new altered code
            AuxQuickStart.OnScreenDataCheck.Enabled = True
            ' The enabled boxes feed Wiper, Washer, IR and PTZScale, which read the Checked state
            ' of these same checkboxes. AutoPanCheck is disabled.
            AuxQuickStart.AutoPanCheck.Enabled = False   'aux quickstart form
            AuxQuickStart.DZCheck.Enabled = False        'aux quickstart form
            AuxQuickStart.IRCheck.Enabled = True         'aux quickstart form
            AuxQuickStart.WasherCheck.Enabled = True     'aux quickstart form
            AuxQuickStart.WiperCheck.Enabled = True      'aux quickstart form
            AuxQuickStart.PTZScaleCheck.Enabled = True   'aux quickstart form
            AuxQuickStart.SlowZoomCheck.Enabled = False  'aux quickstart form
            AuxQuickStart.AutoFocusRadio.Enabled = True  'aux quickstart form
            AuxQuickStart.FocusFarButton.Enabled = True
            AuxQuickStart.FocusNearButton.Enabled = True
            AuxQuickStart.ManualFocusRadio.Enabled = False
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

            'Menu File
            Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True
            'Menu Camera
            Camset.ShowBootMessageToolStripMenuItem.Enabled = False
            Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
            Camset.ResetMICToolStripMenuItem.Enabled = False
            MicSettings.NewAddress.Enabled = True
            'Main form inputs
            .CurrentAddress.Enabled = True
            ' The site box is shown because Send puts the site byte into every frame and refuses
            ' values outside 0 to 16.
            .SiteText.Visible = True
            .SiteText.Enabled = True
            .SiteLabel.Visible = True
            .CamsetBaudRateList.Enabled = True
            ' Cleared and refilled while list changes are disabled, so selecting "2400" does not
            ' trigger list handling.
            .CamsetBaudRateList.Items.Clear()
            .CamsetBaudRateList.Items.Add("2400")
            .CamsetBaudRateList.SelectedItem = "2400"

            PresetsTours.PlayTourButton.Enabled = False
            PresetsTours.PatternTourNumberText.Enabled = False
            MicSettings.MicProtocolList.Enabled = False

            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False
            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False

            SettingsCamera.RecalibrateNowButton.Enabled = True

            SettingsControl.PanReverseOffRadio.Enabled = False
            SettingsControl.PanReverseOnRadio.Enabled = True
            ' The pan reverse pair is reduced to one radio labelled "Toggle", and the off radio is
            ' hidden.
            SettingsControl.PanReverseOnRadio.Text = "Toggle"
            SettingsControl.PanReverseOffRadio.Visible = False
            SettingsControl.TiltReverseOffRadio.Enabled = False
            SettingsControl.TiltReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOnRadio.Enabled = False
            SettingsControl.TiltReverseOnRadio.Text = "On"
            ' Enabled settings correspond to methods that send a command byte: lowlight, washwipe,
            ' auto alarm, multi alarm, photocell IR and auto IR. Digital zoom, autoflip,
            ' electronic flip and camera power stay disabled.
            SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
            SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Enabled = False
            SettingsControl.ImageFlipOnRadio.Enabled = False
            SettingsControl.ImageFlipOffRadio.Visible = True
            SettingsControl.ImageFlipOnRadio.Text = "On"
            SettingsControl.WashwipeOffRadio.Enabled = True
            SettingsControl.WashwipeOnRadio.Enabled = True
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

            'Settings Setup buttons
            SettingsControl.FindEndStopsButton.Enabled = True
            SettingsAlarm.LearnAlarmPosButton.Enabled = True
            SettingsControl.LearnWashPosButton.Enabled = True

            'multialarm listboxes
            SettingsAlarm.MultiAlarmPos2.Enabled = True   'box1b
            SettingsAlarm.MultiAlarmPos1.Enabled = True   'box2b
            SettingsAlarm.MultiAlarmPos3.Enabled = True   'box3b
            SettingsAlarm.MultiAlarmPos4.Enabled = True   'box4b
            SettingsAlarm.MultiAlarmPos5.Enabled = True   'box5b
            SettingsAlarm.MultiAlarmPos6.Enabled = True   'box6b
            SettingsAlarm.MultiAlarmPos12.Enabled = False
            SettingsAlarm.MultiAlarmPos7.Enabled = True   'box7b
            SettingsAlarm.MultiAlarmPos11.Enabled = False
            SettingsAlarm.MultiAlarmPos8.Enabled = True   'box8b
            SettingsAlarm.MultiAlarmPos10.Enabled = False
            SettingsAlarm.MultiAlarmPos9.Enabled = False

            'alarm relay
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

            'Settings autohome
            SettingsControl.AutoHomeOffRadio.Enabled = True
            SettingsControl.HomeToTourRadio.Enabled = False
            SettingsControl.HomeToPatternRadio.Enabled = False
            SettingsControl.HomeToPresetRadio.Enabled = True
            SettingsControl.SetHomeTimeButton.Enabled = False
            SettingsControl.HomeSecondsText.Enabled = False
            SettingsControl.HomeMinutesText.Enabled = False

            'Default loader disable
            DefaultLoader.GetMicSettings.Enabled = False
            DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
            DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
            DefaultLoader.SaveDefaultsButton.Enabled = True
            DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True

            'photoscan VCR specific tab pages
            SettingsControl.LearnHomePositionButton.Enabled = True
            SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True
            SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True

            'Motor Test Panel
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

            'motor control panel
            RotationAnalyser.TestModeAutoRadio.Checked = True
            RotationAnalyser.TestModeAutoRadio.Enabled = False
            RotationAnalyser.TestModeManualRadio.Enabled = False
            RotationAnalyser.RotationAnalyserStart.Enabled = False
            RotationAnalyser.RotationAnalyserStop.Enabled = False

            'captions
            SettingsCaptions.ToggleCaptionModeButton.Enabled = False   'Captions header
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

            'Privacy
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
            'zone copier
            SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False
            SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False

            'comms testing
            CommsTesting.CancelCommsTestButton.Enabled = False
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = False
            CommsTesting.CommsTestButton.Enabled = False
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
            CommsTesting.MicCommsTestRadio.Enabled = False
            CommsTesting.CommsTestRepsText.Enabled = False
            'directcommand and data monitor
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

            ' Statistics, serial number, EEPROM copy and the temperature and timer readouts are
            ' all disabled.
            TemperatureTimers.ClearStatsButton.Enabled = False
            SettingsSerialNumber.ReadSerialNoButton.Enabled = False
            SettingsSerialNumber.ApplySerialNoButton.Enabled = False
            SettingsSerialNumber.SerialNoText.Enabled = False
            EEPROMCopier.UploadEEPROMButton.Enabled = False
            EEPROMCopier.DownloadEEPROMButton.Enabled = False

            'get temp and timers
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

            ' Brushed motor parameter controls are enabled and feed BrushedMotorParameter.
            BrushedMotorParams.BrushedParamsStallRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True
            BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True
            BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True
            BrushedMotorParams.BrushedParamsSetButton.Enabled = True
            BrushedMotorParams.BrushedParamsValueText.Enabled = True

            ' All thermal camera controls are disabled, as are the camera-set table controls after
            ' them.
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

            'sony set disable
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

            'don't enable list changes until now
            .EnableListChanges = True

        End With

    End Sub

    Sub GetMicStatus() Implements Control.GetMicStatus

    End Sub

    Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset

        ' Sends MULTI_ALARM_PRESET (50) as the command byte, as a single frame.
        PhotoscanCommand(MULTI_ALARM_PRESET)

    End Sub

    Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour

    End Sub

    Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern

    End Sub

    Sub AutoHomeOff() Implements Control.AutoHomeOff

        ' Single command byte &H33.
        PhotoscanCommand(&H33)

    End Sub

    Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime

    End Sub

    Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
        'does nothing
    End Sub

    Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
        'does nothing
    End Sub

    Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
        Return Nothing
    End Function

    Sub CallSonySetPreset(ByVal PresetNumber As Integer) Implements Control.CallSonySetPreset

        ' The value is offset from CAMERA_COMMAND_PRESET1, so PresetNumber 1 gives &HF0 and 10
        ' gives &HF9. The result then goes through GotoPreset's preset number check.
        GotoPreset(CAMERA_COMMAND_PRESET1 + PresetNumber - 1)

    End Sub

    Sub PanasonicMenuOnOff() Implements Control.PanasonicMenuOnOff

    End Sub

    Sub PanasonicMenuEnter() Implements Control.PanasonicMenuEnter

    End Sub

    Sub PanasonicMenuPosUp() Implements Control.PanasonicMenuPosUp

    End Sub

    Sub PanasonicMenuPosDown() Implements Control.PanasonicMenuPosDown

    End Sub

    Sub PanasonicMenuValUp() Implements Control.PanasonicMenuValUp

    End Sub

    Sub PanasonicMenuValDown() Implements Control.PanasonicMenuValDown

    End Sub

    Function Privacy4GetZoneCount() As Integer Implements Control.Privacy4GetZoneCount

    End Function

    Function Privacy4DownloadZoneData(ByVal ZoneNumber As Integer) As PrivacyZoneRecord Implements Control.Privacy4DownloadZoneData
        Return Nothing
    End Function

    Sub Privacy4UploadZoneData(ByVal NewZone As PrivacyZoneRecord) Implements Control.Privacy4UploadZoneData
    End Sub

    Sub Privacy4GeneralCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.Privacy4GeneralCommand

    End Sub

    Sub Privacy4ExtendedCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte, ByVal Byte3 As Byte, ByVal Byte4 As Byte) Implements Control.Privacy4ExtendedCommand

    End Sub

    Sub Privacy4EraseAllMasks() Implements Control.Privacy4EraseAllMasks

    End Sub

    ''' <summary>
    ''' Uses &amp;H5B and IRIlluminationOff uses &amp;H5C, separate from the 69/5 pair sent by IR.
    ''' </summary>
    Sub IRIlluminationOn() Implements Control.IRIlluminationOn
        'Photoscan
        PhotoscanCommand(&H5B)
    End Sub

    Sub IRIlluminationOff() Implements Control.IRIlluminationOff
        'photoscan
        PhotoscanCommand(&H5C)
    End Sub

    ''' <summary>
    ''' Each mounting configuration sends two PrivacyCommand pairs, which is six frames. The first
    ''' pair uses byte &amp;H50 with value 1 (upright), 3 (canted and inverted IR) or 2 (inverted).
    ''' The second pair uses byte &amp;H8 with value 7, except for inverted, which uses 6.
    ''' </summary>
    Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright

        'change pan and tilt reverse to off (remove inverted mode)
        PrivacyCommand(&H50, &H1)       'tilt reverse OFF
        PrivacyCommand(&H8, &H7)        'tilt NOT translated

    End Sub


    Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted

        'change pan and tilt reverse to off (remove inverted mode)
        PrivacyCommand(&H50, &H3)       'tilt reverse OFF
        PrivacyCommand(&H8, &H7)        'tilt NOT translated

    End Sub

    Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted

        'change pan and tilt reverse to off (remove inverted mode)
        PrivacyCommand(&H50, &H2)       'tilt reverse OFF
        PrivacyCommand(&H8, &H6)        'tilt translated

    End Sub

    Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR

        'change pan and tilt reverse to off (remove inverted mode)
        PrivacyCommand(&H50, &H3)       'tilt reverse OFF
        PrivacyCommand(&H8, &H7)        'tilt NOT translated

    End Sub

    Sub EFlipOn() Implements Control.EFlipOn

    End Sub

    Sub EFlipOff() Implements Control.EFlipOff

    End Sub

    Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

    End Sub


    ''' <summary>
    ''' Three frames: &amp;H37, then the parameter number, then the value. Both Integers are
    ''' narrowed to the Byte parameter of PhotoscanCommand, so they must lie between 0 and 255.
    ''' </summary>
    Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
        'sends command for Phoptoscan ONLY
        PhotoscanCommand(&H37)
        PhotoscanCommand(MotorParameter)
        PhotoscanCommand(Value)
    End Sub

    ''' <summary>
    ''' Works like ChangeAddress but with the set-site flag, so the frame carries &amp;HF as its
    ''' function byte and the new site as the payload. The frame still uses the current site box for
    ''' its own site byte. Only values above 16 are clamped to 1, and the clamped value is written
    ''' to MicSettings.SiteText.
    ''' </summary>
    Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        'if the site is out of bounds clamp it
        If NewSite > MaxPresetNo Then
            NewSite = 1
            MicSettings.SiteText.Text = 1
            MsgBox("Site value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
        End If

        SetSite = True
        PhotoscanCommand(NewSite)
        ' Cleared again in case Send refused the frame before GetPTZFByte could consume the flag.
        SetSite = False

    End Sub

End Class
End Module
