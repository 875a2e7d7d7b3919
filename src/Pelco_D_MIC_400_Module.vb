''' <summary>
''' Drives a pan-tilt camera unit over a serial link using Pelco D frames, and fills the
''' application's forms with the readings it gets back. Each command method writes a payload into
''' the shared Data field and passes it to Send. Send adds the sync byte 255, the address typed in
''' Camset.CurrentAddress and a checksum, transmits the frame, then blocks in WaitForResponse until
''' the expected number of reply bytes arrives or Camset.DefaultWait runs out. Reply bytes arrive
''' one at a time through ReceiveData, which sorts them into replies and boot text and builds the
''' shared Response string that WaitForResponse measures and the reading methods parse. Movement
''' methods only set flags and speeds and let ManualControl encode the whole state, and most
''' settings are switched by learning reserved preset numbers from the constant table.
''' </summary>
Module Pelco_D_MIC_400_Module
    ''' <summary>
    ''' All state lives in instance fields that the methods below share, so the movement flags, the
    ''' reply buffer and the receive state machine belong to one instance and one serial
    ''' conversation.
    ''' </summary>
    Public Class Pelco_D_MIC_400 : Implements Control
#Region "Pelco_D_MIC_400_Declarations"

#Region "Module Variables"
        ''' <summary>
        ''' Payload of the next frame. Each command method writes its bytes here before calling
        ''' Send. Send's parameter of the same name shadows this field, so the header and checksum
        ''' that Send adds are never written back here.
        ''' </summary>
        Dim Data, HexSpeed As String
        ''' <summary>
        ''' Movement state read by ManualControl. Each On flag says whether that axis or lens
        ''' function is active, and its partner says which way it goes. The flags persist between
        ''' calls, so Up followed by Left sends a frame with both tilt and pan bits set until
        ''' StopMic clears them.
        ''' </summary>
        Dim FocusFarBit, ZoomOn, ZoomOutBit, TiltOn, TiltDown, PanOn, PanRight, CloseIris, FocusOn As Boolean
        ''' <summary>
        ''' IrisOpen and IrisClose set this False for exactly one ManualControl call, and the
        ''' StopMic call that follows sets it back to True.
        ''' </summary>
        Dim StopIris As Boolean = True
        ''' <summary>
        ''' Reply bytes gathered by ReceiveData, one character per byte. WaitForResponse empties it
        ''' before each wait and compares its length with the expected count. Callers then read
        ''' fields from it with Mid, where position 1 is the first byte kept.
        ''' </summary>
        Dim Response As String
        ''' <summary>
        ''' Receive state for ReceiveData. MessageType holds one of the three MessageType constants
        ''' below. PreviousByte is the last byte that went through to the end of ReceiveData, and it
        ''' is used to tell boot text (10 then 13) from a reply that follows a 10.
        ''' </summary>
        Dim PreviousByte, MessageType As Byte
        ''' <summary>
        ''' ResponseLength is nonzero only while WaitForResponse is waiting. ReceiveData uses it to
        ''' keep a byte 10 inside an unfinished reply as data instead of ending the message on it.
        ''' </summary>
        Dim ReceiveCount, ResponseLength As Integer
        Dim ResponseSaved As Boolean
        ''' <summary>
        ''' Selects what the next PotTest call does. 0 polls the motor readings. 1 to 9 each send
        ''' one movement or preset command and then reset this back to 0.
        ''' </summary>
        Dim PotTestControl As Integer
        Dim CommsDirection As Byte = 2
        Dim StartCommsSelection As Integer
        ''' <summary>
        ''' Set by CancelCommsTest and cleared at the start of TestMicComms, which checks it once
        ''' per repetition.
        ''' </summary>
        Dim TestCancelled As Boolean
        Dim XPos As Integer
        Dim Aux As Char
        ''' <summary>
        ''' Upper limit for the speed that ScaleSpeed returns. 63 is the largest value that fits in
        ''' six bits.
        ''' </summary>
        Const MaxSpeed As Integer = 63
        Const MaxPresetNo As Integer = 15
        ''' <summary>
        ''' Values of MessageType: no message in progress, boot text being collected, or a reply
        ''' being collected.
        ''' </summary>
        Const MessageTypeNothing As Integer = 0
        Const MessageTypeBoot As Integer = 1
        Const MessageTypeReply As Integer = 2
        ''' <summary>
        ''' Speeds in percent, set by Left/Right and Up/Down. ManualControl converts a speed with
        ''' ScaleSpeed only when that axis's On flag is set, and sends 0 for an axis that is off.
        ''' </summary>
        Dim PanSpeed, TiltSpeed As Integer
#End Region

#Region "Module Constants"
        ''' <summary>
        ''' The preset numbers below are sent through LearnPreset or GotoPreset. Many of them stand
        ''' for settings rather than positions, so learning one switches that setting on the unit.
        ''' </summary>
        Const HOME_POSITION As Integer = 1
        Const WASHWIPE_PRESET As Integer = 42
        Const AUTO_ALARM_GOTO_PRESET As Integer = 43
        Const MULTI_ALARM_PRESET As Integer = 16
        Const FIND_END_STOPS As Integer = 45
        Const IR_ILLUMINATION_ON_PRESET As Integer = 178
        Const IR_ILLUMINATION_OFF_PRESET As Integer = 179
        Const PICTURE_FLIP_MIRROR_ON_PRESET As Integer = 30
        ''' <summary>
        ''' On and Off share the value 30, so ImageFlipOn and ImageFlipOff send the same frame.
        ''' SetupForm hides the Off radio and labels the On radio Toggle.
        ''' </summary>
        Const PICTURE_FLIP_MIRROR_OFF_PRESET As Integer = 30
        Const TILT_REVERSE_ON_PRESET As Integer = 29
        ''' <summary>
        ''' On and Off share the value 29, so TiltReverseOn and TiltReverseOff send the same frame,
        ''' matching the single Toggle radio that SetupForm shows for tilt reverse.
        ''' </summary>
        Const TILT_REVERSE_OFF_PRESET As Integer = 29
        Const PHOTOCELL_IR_ON_PRESET As Integer = 32
        Const PHOTOCELL_IR_OFF_PRESET As Integer = 33
        Const PAN_REVERSE_ON_PRESET As Integer = 80
        Const PAN_REVERSE_OFF_PRESET As Integer = 81
        Const AUTO_IR_ON_PRESET As Integer = 37
        Const AUTO_IR_OFF_PRESET As Integer = 38
        Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 88
        Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 89
        Const NONDWELL_TOP_LEFT_PRESET As Integer = 90
        Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 91
        Const AUTOHOME_PRESET1_PRESET As Integer = 34
        Const AUTOHOME_SEQUENCE_PRESET As Integer = 35
        Const AUTOHOME_OFF_PRESET As Integer = 36
        Const MULTI_ALARM_ON_PRESET As Integer = 82
        Const MULTI_ALARM_OFF_PRESET As Integer = 83
        Const DIGITAL_ZOOM_DISABLE As Integer = 84
        Const DIGITAL_ZOOM_ENABLE As Integer = 85
        Const SET_TOUR1_PRESET As Integer = 50
        Const SET_TOUR6_PRESET As Integer = 55
        Const WASHWIPE_ON_PRESET As Integer = 78
        Const WASHWIPE_OFF_PRESET As Integer = 79
        ''' <summary>
        ''' PRIVACY_PRESET_START and PRIVACY_PRESET_END bound the range 61 to 75, and the privacy
        ''' numbers listed below fall inside it.
        ''' </summary>
        Const PRIVACY_PRESET_START As Integer = 61
        Const PRIVACY_PRESET_END As Integer = 75
        Const PRIVACY_SET_WHOLE As Integer = 75
        Const PRIVACY_CLEAR_WHOLE As Integer = 74
        Const PRIVACY_UNCOVER_ALL As Integer = 73
        Const PRIVACY_REPLACE_ALL As Integer = 72
        Const PRIVACY_SHOW_STYLE As Integer = 71
        Const PRIVACY_HIDE_STYLE As Integer = 70
        Const PRIVACY_SET_STYLE As Integer = 69
        Const PRIVACY_SET_CENTRAL As Integer = 68
        Const PRIVACY_CLEAR_CENTRAL As Integer = 67
        Const PRIVACY_SHOW_CURSOR As Integer = 66
        Const PRIVACY_HIDE_CURSOR As Integer = 65
        Const PRIVACY_SAVE_PARAMETER As Integer = 64
        Const PRIVACY_LOAD_PARAMETER As Integer = 63
        Const PRIVACY_INIT_PARAMETER As Integer = 62
        Const PRIVACY_SET_CURSOR As Integer = 61
        Const AUTO_ALARM_ON_PRESET As Integer = 56
        Const AUTO_ALARM_OFF_PRESET As Integer = 57
        Const AUTO_LOWLIGHT_ON_PRESET As Integer = 58
        Const AUTO_LOWLIGHT_OFF_PRESET As Integer = 59
        ''' <summary>
        ''' First of the camera command presets; CallSonySetPreset counts up from this value.
        ''' </summary>
        Const CAMERA_COMMAND_PRESET1 As Integer = 240
        Const CAMERA_COMMAND_PRESET10 As Integer = 250
        ''' <summary>
        ''' Used as the value 255 in three places. It is the first byte of each frame in Send, the
        ''' mask that keeps the checksum to one byte, and the byte that starts a reply in
        ''' ReceiveData.
        ''' </summary>
        Const RESET_PRESETS_PRESET As Integer = 255
        Const SEQUENCE_RECORD_PRESET As Integer = 48
        Const SEQUENCE_RECORD_STOP_PRESET As Integer = 49
        Const AUTOHOME_5M_PRESET As Integer = 43
        Const PTZ_SCALE_ON_PRESET As Integer = 86
        Const PTZ_SCALE_OFF_PRESET As Integer = 87
        Const REMAP_AN_AUX As Integer = 31
        Const ADDRESS_CHANGE_PRESET As Integer = 60
        ''' <summary>
        ''' SetMicComms chooses one of these three by the baud rate text it is given.
        ''' </summary>
        Const BAUD_2400 As Integer = 28
        Const BAUD_4800 As Integer = 41
        Const BAUD_9600 As Integer = 40
        ''' <summary>
        ''' Single-bit masks from 1 to 128. The sequence restarts at 1 after AUTO_ALARM and again
        ''' after AUTOHOME, so each run of eight fits one byte.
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

#End Region

#Region "Pelco_D_MIC_400_User_Routines"

#Region "Camset"

        ''' <summary>
        ''' Home is preset 1, the same number that PotTest case 6 learns and case 8 recalls.
        ''' </summary>
        Public Sub LearnHomePosition() Implements Control.LearnHomePosition
            LearnPreset(HOME_POSITION)
        End Sub

        Public Function GetPosition() As MICPosition Implements Control.GetPosition

        End Function

        Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition

        End Sub

        ''' <summary>
        ''' Sends a frame whose first command byte is 0 and whose second is the letter w (119), with
        ''' the two arguments as data bytes, then waits for a 4-byte reply. The thermal methods call
        ''' it twice in a row: the first call carries a setting code and the second its value.
        ''' </summary>
        Public Sub ThermalCommand(ByVal CommandByte1 As Byte, ByVal CommandByte2 As Byte)
            Data = Chr(0) & "w" & Chr(CommandByte1) & Chr(CommandByte2)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Does one step of the motor test per call. With PotTestControl at 0 it polls the unit and
        ''' updates labels, running statistics, the XML log and the graph. Otherwise it sends one
        ''' queued command.
        ''' </summary>
        Public Sub PotTest() Implements Control.PotTest
            Select Case PotTestControl
                Case 0
                    ' Requests the readings with command letter { and waits for a 43-byte reply,
                    ' which holds the values as hexadecimal text of four characters each.
                    Data = Chr(0) & "{" & Chr(0) & Chr(0)
                    If Send(Data, 43) Then
                        ' These locals shadow the class fields PanSpeed and TiltSpeed, so the
                        ' speeds read and shown here never change the speeds that ManualControl
                        ' sends.
                        Dim Pos, TiltPos, PanPWM, PanSpeed, TiltPWM, TiltSpeed, PSU As Integer
                        Dim PSULevel As Single
                        ' Each field is four hex digits at a fixed position: pan speed at 12, pan
                        ' PWM at 16, pan position at 20, tilt speed at 28, tilt PWM at 32, tilt
                        ' position at 36 and supply level at 40. Example: the text 01F4 at
                        ' position 16 gives PanPWM = 500.
                        Pos = Val("&H" & Mid(Response, 20, 4))
                        TiltPos = Val("&H" & Mid(Response, 36, 4))
                        PanPWM = Val("&H" & Mid(Response, 16, 4))
                        TiltPWM = Val("&H" & Mid(Response, 32, 4))
                        PanSpeed = Val("&H" & Mid(Response, 12, 4))
                        TiltSpeed = Val("&H" & Mid(Response, 28, 4))
                        PSU = Val("&H" & Mid(Response, 40, 4))
                        ' The supply reading is scaled according to the control card selected on
                        ' the settings form. Example: PSU = 600 shows 12.00 V with the 6E card,
                        ' and 29.89 V otherwise (600 × 0.04981 = 29.886).
                        If MotorTestSettings.MotorTest6EControlCardRadio.Checked Then
                            PSULevel = PSU * 2 / 100
                        Else
                            PSULevel = PSU * 0.04981
                        End If
                        ' The running minimum, maximum and mean of the PWM readings are kept in
                        ' Camset, so they carry over between calls. Each mean is the total divided
                        ' by PWMCount, which is incremented just before the division and so is
                        ' never zero here.
                        If PanPWM < Camset.MinPanPWM Then Camset.MinPanPWM = PanPWM
                        If PanPWM > Camset.MaxPanPWM Then Camset.MaxPanPWM = PanPWM
                        If TiltPWM < Camset.MinTiltPWM Then Camset.MinTiltPWM = TiltPWM
                        If TiltPWM > Camset.MaxTiltPWM Then Camset.MaxTiltPWM = TiltPWM
                        Camset.PotTestReading += 1
                        Camset.PWMCount += 1
                        Camset.PanPWMTotal += PanPWM
                        Camset.TiltPWMTotal += TiltPWM
                        Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
                        Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount
                        MotorTestMain.PanPosLabel.Text = Format(Pos)
                        MotorTestMain.PanPWMLabel.Text = Format(PanPWM)
                        MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed)
                        MotorTestMain.TiltPosLabel.Text = Format(TiltPos)
                        MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM)
                        MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed)
                        MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM)
                        MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM)
                        MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM)
                        MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM)
                        MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM)
                        MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM)
                        MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") & " V"
                        ' The same reading is both logged and plotted. The extra parentheses pass
                        ' the counters as copies, so even a ByRef parameter can't change Camset's
                        ' fields through them.
                        MotorTestMain.WritePotTestToXML((Camset.PWMCount), Pos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                        MotorTestMain.PlotGraph((Camset.PotTestReading), Pos, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPos, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)
                    Else
                        ' After a failed or short poll, the code pauses for half a second and
                        ' drops the partial reply before the next call.
                        Camset.Delay(500)
                        Response = ""
                    End If
                ' Cases 1 to 9 send one command and set PotTestControl back to 0, so the call
                ' after them polls again.
                Case 1 : Up(MotorTestPTZ.MotorTestSpeedTrackBar.Value) : PotTestControl = 0
                Case 2 : Down(MotorTestPTZ.MotorTestSpeedTrackBar.Value) : PotTestControl = 0
                Case 3 : Left(MotorTestPTZ.MotorTestSpeedTrackBar.Value) : PotTestControl = 0
                Case 4 : Right(MotorTestPTZ.MotorTestSpeedTrackBar.Value) : PotTestControl = 0
                Case 5 : StopMic() : PotTestControl = 0
                Case 6 : LearnPreset(1) : PotTestControl = 0
                Case 7 : LearnPreset(2) : PotTestControl = 0
                ' Cases 6 to 9 learn and recall only presets 1 and 2, so the motor test moves
                ' between two stored positions.
                Case 8 : GotoPreset(1) : PotTestControl = 0
                Case 9 : GotoPreset(2) : PotTestControl = 0
            End Select
        End Sub

        ''' <summary>
        ''' Called once per received byte. It copies the byte, as hex, to the Communications monitor
        ''' and advances a small state machine that splits the incoming stream into lines of boot
        ''' text and command replies.
        ''' </summary>
        Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
            Dim Index As Integer
            Dim Address As String
            Address = ""
            Communications.Receive(Utils.CharToHex(Receive))
            ' Byte 10 ends any message, whether reply or boot, and clears Response, except inside a
            ' reply that WaitForResponse is still waiting to complete, where it is data. Only boot
            ' text is kept, added to the end of BootMessage.
            If Receive = 10 And Not (MessageType = MessageTypeReply And Len(Response) < ResponseLength) Then
                If MessageType = MessageTypeBoot Then
                    ' Boot text can report the unit's address after the six-character tag "ID
                    ' is:". The three characters after the tag are checked, and any digits among
                    ' them are kept. Example: "ID is: 12" gives Address 12, from the space, the 1
                    ' and the 2.
                    Index = InStr(Response, "ID is:")
                    If Index > 0 Then
                        For i As Integer = 1 To 3
                            If Mid(Response, Index + 5 + i, 1) Like "[0-9]" Then
                                Address = Address & Mid(Response, Index + 5 + i, 1)
                            End If
                        Next
                        ' A line that carries an address clears the boot text shown so far, so the
                        ' display restarts from that line. The address box is updated, so later
                        ' Send calls use this address.
                        Camset.BootMessage.Text = ""
                        Camset.CurrentAddress.Text = Address
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbNewLine
                End If
                ' Whatever the message type, it ends here: Response is emptied and the state
                ' returns to nothing. This byte still becomes PreviousByte at the end, which
                ' prepares the check below for the next byte.
                Response = ""
                ResponseSaved = False
                MessageType = MessageTypeNothing
            End If
            ' The first byte after a 10 decides the message type. A 13 starts boot text, and any
            ' other byte starts a reply whose text begins with that 10 and this byte. Exit Sub
            ' skips the PreviousByte update, so PreviousByte stays 10.
            If MessageType = MessageTypeNothing And PreviousByte = 10 Then
                If Receive = 13 Then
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
            ' With no message in progress, byte 255 also starts a reply and is kept as its first
            ' character. It is the same byte that Send puts at the front of every frame.
            If MessageType = MessageTypeNothing And Receive = RESET_PRESETS_PRESET Then
                MessageType = MessageTypeReply
                Response = Chr(Receive)
                Exit Sub
            End If
            If MessageType = MessageTypeBoot Then
                ' Only printable bytes from 32 to 127 go into boot text, so the 13 and other
                ' control bytes are dropped.
                If Receive >= 32 And Receive <= 127 Then
                    Response = Response & Chr(Receive)
                End If
                ReceiveCount = ReceiveCount + 1
            End If
            ' Reply bytes are kept whatever their value, including 0 and 255.
            If MessageType = MessageTypeReply Then
                Response = Response & Chr(Receive)
            End If
            PreviousByte = Receive
        End Sub

        ''' <summary>
        ''' Returns True only when the reply reached exactly NumberOfBytes before WaitmS ran out.
        ''' Callers then read the reply from Response.
        ''' </summary>
        Public Function WaitForResponse(ByVal WaitmS As Integer, ByVal NumberOfBytes As Byte) As Boolean
            Dim Timeout As Double
            Dim i As Integer
            ' In two-wire mode no reply is read. The code only waits 50 ms and leaves the result
            ' at its default of False, so every Send in that mode reports no reply.
            If CamsetSettings.TwoWire.Checked = False Then
                Response = ""
                ' Setting ResponseLength before the wait makes ReceiveData keep a byte 10 inside
                ' this reply as data. It goes back to 0 afterwards, so a later 10 ends the message
                ' again.
                ResponseLength = NumberOfBytes
                Timeout = DateAndTime.Timer
                ' DateAndTime.Timer counts seconds since midnight, so WaitmS is turned into
                ' seconds. Example: 250 ms waits until 0.25 s have passed since the start. DoEvents
                ' keeps the forms working during the wait, and it is also how a cancel click
                ' reaches TestCancelled.
                Do While Len(Response) < NumberOfBytes And ((DateAndTime.Timer - Timeout + 86400) Mod 86400) < (WaitmS / 1000)
                    Application.DoEvents()
                Loop
                ResponseLength = 0
                ' A short reply, or no reply, returns False. The partial bytes stay in Response,
                ' which TestMicComms uses to tell a wrong reply from a timeout.
                If Len(Response) = NumberOfBytes Then
                    ' The status label lists the reply bytes in hex, each followed by a comma.
                    Camset.ReceiveStatusLabel.Text = "Receive :: "
                    For i = 1 To Len(Response)
                        Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & Utils.CharToHex(Asc(Mid(Response, i, 1))) & ","
                    Next
                    WaitForResponse = True
                Else
                    WaitForResponse = False
                End If
            Else
                Timeout = DateAndTime.Timer
                Do While ((DateAndTime.Timer - Timeout + 86400) Mod 86400) < (50 / 1000)
                    Application.DoEvents()
                Loop
            End If
        End Function

        ''' <summary>
        ''' Values outside 0 to 9 match no case in PotTest, so calls to PotTest do nothing until
        ''' this is set again.
        ''' </summary>
        Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
            PotTestControl = Control
        End Sub

        Public Function MaxPreset() As Integer Implements Control.MaxPreset
            Return MaxPresetNo
        End Function

        ''' <summary>
        ''' The payload is 0, 7, 0, preset. Example with address 1 and preset 5: Send transmits FF
        ''' 01 00 07 00 05 0D, where 0D = (1+0+7+0+5) And 255.
        ''' </summary>
        Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
            Data = Chr(0) & Chr(7) & Chr(0) & Chr(Preset)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Same layout as GotoPreset, with a second command byte of 3. Most settings methods below
        ''' call it with a reserved preset number, so it is used both to store positions and to
        ''' switch features.
        ''' </summary>
        Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
            Data = Chr(0) & Chr(3) & Chr(0) & Chr(Preset)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' A second command byte of 9 switches the numbered auxiliary on, and 11 (in TurnOffAux)
        ''' switches it off. The Aux callers below use numbers 1 to 7.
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
        ''' Maps a percentage to the speed range 1 to 63. Assigning the Double product to an Integer
        ''' rounds it: 40 gives 25.2, sent as 25; 100 gives 63; 200 gives 126, clamped to 63; 0
        ''' gives 0, raised to 1. A moving axis therefore never gets speed 0.
        ''' </summary>
        Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
            Dim Speed As Integer
            Speed = SpeedPercent * 0.63
            If Speed < 1 Then Speed = 1
            If Speed > MaxSpeed Then Speed = MaxSpeed
            Return Speed
        End Function

        ''' <summary>
        ''' Wraps a payload (four bytes from every caller except SendDirectCommand) into a frame of
        ''' byte 255, the address, the payload and a checksum. It then transmits the frame and waits
        ''' Camset.DefaultWait ms for ResponseLength reply bytes. The result is WaitForResponse's,
        ''' so True means a reply of exactly that length arrived.
        ''' </summary>
        Public Function Send(ByVal Data As String, ByVal ResponseLength As Byte) As Boolean
            Dim i, Checksum As Integer
            Dim AddressHex As String
            ' The address typed in Camset.CurrentAddress is turned into hex text by
            ' Utils.CharToHex and read back with Val("&H..."), giving the single address byte of
            ' the frame.
            AddressHex = Utils.CharToHex(Val(Camset.CurrentAddress.Text))
            Data = Chr(RESET_PRESETS_PRESET) & Chr(Val("&H" & AddressHex)) & Data
            Checksum = 0
            ' The checksum adds every byte after the 255, including the address. The And 255 on
            ' each step keeps only the low eight bits, which gives the sum modulo 256. Example:
            ' address 2 with payload 00 08 00 FF sums to 265, so the checksum byte is 9.
            For i = 2 To Len(Data)
                Checksum = (Checksum + Asc(Mid(Data, i, 1))) And RESET_PRESETS_PRESET
            Next
            Data = Data & Chr(Checksum)
            Communications.Transmit(Data)
            Send = WaitForResponse(Camset.DefaultWait, ResponseLength)
        End Function
#End Region

#Region "Control"
        ''' <summary>
        ''' Encodes the whole current movement state into one payload: a first command byte, a
        ''' second command byte, a pan speed and a tilt speed, then sends it. Because every frame
        ''' carries everything, any movement call also restates the other functions that are still
        ''' on.
        ''' </summary>
        Public Sub ManualControl()
            Dim BitData As Integer
            BitData = 0
            ' Bit 16 of the first command byte follows AuxQuickStart.AutoPanCheck on every frame.
            ' That is why AutoPan only needs to call this routine again.
            If AuxQuickStart.AutoPanCheck.Checked Then BitData = BitData + 16
            ' StopIris starts True, so only the frame sent by IrisOpen or IrisClose carries an
            ' iris bit.
            If StopIris = False Then
                ' Bit 4 closes the iris and bit 2 opens it. Bit 1 is focus near, while focus far
                ' is carried separately as bit 128 of the second byte.
                If CloseIris Then BitData = BitData + 4 Else BitData = BitData + 2
            End If
            If FocusOn Then
                If FocusFarBit = False Then BitData = BitData + 1
            End If
            Data = Chr(BitData)
            BitData = 0
            ' Bits of the second command byte: 128 focus far, 64 zoom out, 32 zoom in, 16 tilt
            ' down, 8 tilt up, 4 pan left, 2 pan right. Example: Up(40) alone, with auto pan
            ' unchecked, gives payload 00 08 00 19, where 19 hex is ScaleSpeed(40) = 25.
            If FocusOn Then
                If FocusFarBit = True Then BitData = BitData + 128
            End If
            If ZoomOn Then
                If ZoomOutBit Then BitData = BitData + 64 Else BitData = BitData + 32
            End If
            If TiltOn Then
                If TiltDown Then BitData = BitData + 16 Else BitData = BitData + 8
            End If
            If PanOn Then
                If PanRight Then BitData = BitData + 2 Else BitData = BitData + 4
            End If
            Data = Data & Chr(BitData)
            BitData = 0
            ' The speed byte is 0 for an axis that is off, even if an older speed is still stored
            ' for it.
            If PanOn Then BitData = ScaleSpeed(PanSpeed)
            Data = Data & Chr(BitData)
            BitData = 0
            If TiltOn Then BitData = ScaleSpeed(TiltSpeed)
            Data = Data & Chr(BitData)
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Up, Down, Left and Right set only their own axis, and the other axis keeps its flags.
        ''' Calling two of them in turn therefore gives diagonal movement until StopMic is called.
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
        ''' Clears every movement flag, returns the iris to no command and sends the resulting
        ''' frame. With auto pan unchecked that payload is all zeros, the same one TestMicComms
        ''' sends.
        ''' </summary>
        Public Sub StopMic() Implements Control.StopMic
            PanOn = False
            TiltOn = False
            ZoomOn = False
            StopIris = True
            FocusOn = False
            ManualControl()
        End Sub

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
        ''' Sends one frame with the iris bit set, then StopMic sends a stop frame, so the iris
        ''' moves only between those two frames. StopMic also stops any pan, tilt, zoom or focus
        ''' movement in progress.
        ''' </summary>
        Public Sub IrisOpen() Implements Control.IrisOpen
            StopIris = False
            CloseIris = False
            ManualControl()
            StopMic()
        End Sub

        Public Sub IrisClose() Implements Control.IrisClose
            StopIris = False
            CloseIris = True
            ManualControl()
            StopMic()
        End Sub

        ''' <summary>
        ''' AutoIris turns aux 3 on and ManualIris turns it off; AutoFocus and ManualFocus do the
        ''' same with aux 1.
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
        ''' The aux switches that follow a check box read it at call time and send on or off to
        ''' match: wiper uses 5, washer 6, IR 4 and digital zoom 2.
        ''' </summary>
        Public Sub Wiper() Implements Control.Wiper
            If AuxQuickStart.WiperCheck.Checked Then
                TurnOnAux(5)
            Else
                TurnOffAux(5)
            End If
        End Sub

        ''' <summary>
        ''' Unlike the aux switches, PTZ scale is switched by learning preset 86 for on or 87 for
        ''' off.
        ''' </summary>
        Public Sub PTZScale() Implements Control.PTZScale
            If AuxQuickStart.PTZScaleCheck.Checked Then
                LearnPreset(PTZ_SCALE_ON_PRESET)
            Else
                LearnPreset(PTZ_SCALE_OFF_PRESET)
            End If
        End Sub

        Public Sub Washer() Implements Control.Washer
            If AuxQuickStart.WasherCheck.Checked Then
                TurnOnAux(6)
            Else
                TurnOffAux(6)
            End If
        End Sub

        Public Sub IR() Implements Control.IR
            If AuxQuickStart.IRCheck.Checked Then
                TurnOnAux(4)
            Else
                TurnOffAux(4)
            End If
        End Sub

        Public Sub DigitalZoom() Implements Control.DigitalZoom
            If AuxQuickStart.DZCheck.Checked Then
                TurnOnAux(2)
            Else
                TurnOffAux(2)
            End If
        End Sub

        Public Sub AutoPan() Implements Control.AutoPan
            ManualControl()
        End Sub

        ''' <summary>
        ''' PanReverseOn and PanReverseOff send different numbers, 80 and 81, which is why SetupForm
        ''' shows both radios for pan reverse.
        ''' </summary>
        Public Sub PanReverseOn() Implements Control.PanReverseOn
            LearnPreset(PAN_REVERSE_ON_PRESET)
        End Sub

        Public Sub PanReverseOff() Implements Control.PanReverseOff
            LearnPreset(PAN_REVERSE_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Both tilt reverse methods send preset 29, because the on and off constants share that
        ''' value.
        ''' </summary>
        Public Sub TiltReverseOn() Implements Control.TiltReverseOn
            LearnPreset(TILT_REVERSE_ON_PRESET)
        End Sub

        Public Sub TiltReverseOff() Implements Control.TiltReverseOff
            LearnPreset(TILT_REVERSE_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Both image flip methods send preset 30, because the on and off constants share that
        ''' value.
        ''' </summary>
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

        End Sub

        Public Sub AutoFlipOff() Implements Control.AutoFlipOff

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
        ''' Reads six values using command letter y with sub-commands 0 to 5, each expecting a
        ''' 7-byte reply. A read that fails leaves its label unchanged and the loop moves on to the
        ''' next one.
        ''' </summary>
        Public Sub GetTempHumidity() Implements Control.GetTempHumidity
            Dim Command As Byte
            Dim Reading As Integer
            For Command = 0 To 5
                Data = Chr(0) & "y" & Chr(Command) & Chr(0)
                If Send(Data, 7) Then
                    ' Bytes 5 and 6 of the reply form a 16-bit value, high byte first.
                    ' Temperatures are shown as value / 10 - 40 and humidity as value / 10.
                    ' Example: bytes 02 8A give 650, shown as 25.0 for a temperature and 65.0 for
                    ' humidity.
                    Reading = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    Select Case Command
                        Case 0
                            TemperatureTimers.CurrentTempLabel.Text = Format((Reading / 10) - 40, "0.0")
                        Case 1
                            TemperatureTimers.MaxTempLabel.Text = Format((Reading / 10) - 40, "0.0")
                        Case 2
                            TemperatureTimers.MinTempLabel.Text = Format((Reading / 10) - 40, "0.0")
                        Case 3
                            TemperatureTimers.CurrentHumidityLabel.Text = Format((Reading / 10), "0.0")
                        Case 4
                            TemperatureTimers.MaxHumidityLabel.Text = Format((Reading / 10), "0.0")
                        Case 5
                            TemperatureTimers.MinHumidityLabel.Text = Format((Reading / 10), "0.0")
                    End Select
                End If
            Next
        End Sub

        ''' <summary>
        ''' Reads seven timers using sub-commands 7 to 13 of letter y, each with a 10-byte reply,
        ''' and fills one row of W, D, H, M and S fields per timer. A failed read leaves its row
        ''' unchanged.
        ''' </summary>
        Public Sub GetTimers() Implements Control.GetTimers
            Dim Command As Byte
            Dim Weeks, Days, Hours, Minutes As Integer
            For Command = 7 To 13
                Data = Chr(0) & "y" & Chr(Command) & Chr(0)
                If Send(Data, 10) Then
                    ' The 16-bit value in bytes 5 and 6 is split into Weeks \ 7 for the W field
                    ' and Weeks Mod 7 for the D field, while bytes 7, 8 and 9 go to H, M and S.
                    ' Example: 100 in bytes 5 and 6 shows 14 and 02, since format 0# pads single
                    ' digits with a leading 0.
                    Weeks = Asc(Mid(Response, 5, 1)) * 256 + Asc(Mid(Response, 6, 1))
                    Days = Asc(Mid(Response, 7, 1))
                    Hours = Asc(Mid(Response, 8, 1))
                    Minutes = Asc(Mid(Response, 9, 1))
                    Select Case Command
                        Case 7
                            TemperatureTimers.SinceBuiltW.Text = Format(Weeks \ 7, "0#")
                            TemperatureTimers.SinceBuiltD.Text = Format(Weeks Mod 7, "0#")
                            TemperatureTimers.SinceBuiltH.Text = Format(Days, "0#")
                            TemperatureTimers.SinceBuiltM.Text = Format(Hours, "0#")
                            TemperatureTimers.SinceBuiltS.Text = Format(Minutes, "0#")
                        Case 8
                            TemperatureTimers.OnTourW.Text = Format(Weeks \ 7, "0#")
                            TemperatureTimers.OnTourD.Text = Format(Weeks Mod 7, "0#")
                            TemperatureTimers.OnTourH.Text = Format(Days, "0#")
                            TemperatureTimers.OnTourM.Text = Format(Hours, "0#")
                            TemperatureTimers.OnTourS.Text = Format(Minutes, "0#")
                        Case 9
                            TemperatureTimers.PanningW.Text = Format(Weeks \ 7, "0#")
                            TemperatureTimers.PanningD.Text = Format(Weeks Mod 7, "0#")
                            TemperatureTimers.PanningH.Text = Format(Days, "0#")
                            TemperatureTimers.PanningM.Text = Format(Hours, "0#")
                            TemperatureTimers.PanningS.Text = Format(Minutes, "0#")
                        Case 10
                            TemperatureTimers.TiltingW.Text = Format(Weeks \ 7, "0#")
                            TemperatureTimers.TiltingD.Text = Format(Weeks Mod 7, "0#")
                            TemperatureTimers.TiltingH.Text = Format(Days, "0#")
                            TemperatureTimers.TiltingM.Text = Format(Hours, "0#")
                            TemperatureTimers.TiltingS.Text = Format(Minutes, "0#")
                        Case 11
                            TemperatureTimers.StationaryW.Text = Format(Weeks \ 7, "0#")
                            TemperatureTimers.StationaryD.Text = Format(Weeks Mod 7, "0#")
                            TemperatureTimers.StationaryH.Text = Format(Days, "0#")
                            TemperatureTimers.StationaryM.Text = Format(Hours, "0#")
                            TemperatureTimers.StationaryS.Text = Format(Minutes, "0#")
                        Case 12
                            TemperatureTimers.WipingW.Text = Format(Weeks \ 7, "0#")
                            TemperatureTimers.WipingD.Text = Format(Weeks Mod 7, "0#")
                            TemperatureTimers.WipingH.Text = Format(Days, "0#")
                            TemperatureTimers.WipingM.Text = Format(Hours, "0#")
                            TemperatureTimers.WipingS.Text = Format(Minutes, "0#")
                        Case 13
                            TemperatureTimers.IRW.Text = Format(Weeks \ 7, "0#")
                            TemperatureTimers.IRD.Text = Format(Weeks Mod 7, "0#")
                            TemperatureTimers.IRH.Text = Format(Days, "0#")
                            TemperatureTimers.IRM.Text = Format(Hours, "0#")
                            TemperatureTimers.IRS.Text = Format(Minutes, "0#")
                    End Select
                End If
            Next
        End Sub

        ''' <summary>
        ''' Sends sub-command 6 of letter y, the number that sits between the temperature reads (0
        ''' to 5) and the timer reads (7 to 13).
        ''' </summary>
        Public Sub ClearStatistics() Implements Control.ClearStatistics
            Data = Chr(0) & "y" & Chr(6) & Chr(0)
            Send(Data, 4)
        End Sub

        Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

        End Sub

        Public Sub GetSerialNumber() Implements Control.GetSerialNumber

        End Sub

        ''' <summary>
        ''' AlarmNo counts from 1: alarm 1 learns preset 16 and alarm 8 learns preset 23. SetupForm
        ''' enables only positions 1 to 8.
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

        End Sub

        ''' <summary>
        ''' Uses the same letter w as ThermalCommand, with the relay byte as the first data byte and
        ''' 0 as the second.
        ''' </summary>
        Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
            Data = Chr(0) & "w" & Chr(RelayData) & Chr(0)
            Send(Data, 4)
        End Sub

        Public Sub RecalibrateNow() Implements Control.RecalibrateNow

        End Sub

        Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

        End Sub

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
        ''' The privacy methods below each send one PRIVACY constant through LearnPreset: masks on
        ''' uses REPLACE_ALL (72) and masks off uses UNCOVER_ALL (73).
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
        ''' Uses a second command byte of 127 with two free data bytes. The PrivacyConfiguration
        ''' methods send two of these frames in a row.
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

        Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
            TurnOnAux(7)
        End Sub

        Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff
            TurnOffAux(7)
        End Sub

        Public Sub DisplayMenu() Implements Control.DisplayMenu

        End Sub

        Public Sub SelfDiagnosis() Implements Control.SelfDiagnosis

        End Sub

        ''' <summary>
        ''' Sends the all-zero payload Reps times and counts each outcome: a reply of exactly 4
        ''' bytes passes, a reply of the wrong length fails, and no bytes at all counts as a
        ''' timeout. The totals in the results box are rewritten after every repetition.
        ''' </summary>
        Public Sub TestMicComms(ByVal Reps As Integer) Implements Control.TestMicComms
            Dim i, FailCount, PassCount, TimeoutCount, ReplyLength As Integer
            TimeoutCount = 0
            FailCount = 0
            PassCount = 0
            ReplyLength = 9
            TestCancelled = False
            For i = 1 To Reps
                ' Once TestCancelled is set, the remaining repetitions run without sending
                ' anything, so a cancel ends the test from the next repetition on.
                If TestCancelled = False Then
                    Data = Chr(0) & Chr(0) & Chr(0) & Chr(0)
                    If Send(Data, 4) Then
                        PassCount += 1
                    Else
                        ' Outside two-wire mode, Response is cleared at the start of each wait, so
                        ' its length here is what arrived during this repetition.
                        If Len(Response) <> 0 Then
                            FailCount += 1
                        Else
                            TimeoutCount += 1
                        End If
                    End If
                    CommsTesting.CommsTestResultsText.Text = "Test :: " & Format(i) & vbNewLine
                    CommsTesting.CommsTestResultsText.AppendText("Passes :: " & Format(PassCount) & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Fails :: " & Format(FailCount) & vbNewLine)
                    CommsTesting.CommsTestResultsText.AppendText("Time Outs :: " & Format(TimeoutCount))
                End If
            Next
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

        Public Sub EnableMatrixAlarm(ByVal Alarm As Integer) Implements Control.EnableMatrixAlarm

        End Sub

        Public Sub DisableMatrixAlarm() Implements Control.DisableMatrixAlarm

        End Sub

        Public Sub WatchMatrixChannel(ByVal Channel As Integer) Implements Control.WatchMatrixChannel

        End Sub

        Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

        End Sub

        Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
            Data = Chr(0) & "#" & Chr(0) & Chr(0)
            Send(Data, 4)
        End Sub

        Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour

        End Sub

        ''' <summary>
        ''' Recording is bracketed by learning preset 48 to start and 49 to stop. InsertPatternPoint
        ''' moves to a preset with GotoPreset between the two.
        ''' </summary>
        Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
            LearnPreset(SEQUENCE_RECORD_PRESET)
        End Sub

        Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
            LearnPreset(SEQUENCE_RECORD_STOP_PRESET)
        End Sub

        Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
            GotoPreset(PresetNumber)
        End Sub

        ''' <summary>
        ''' Sends the change as three learn-preset frames: 60, then 60 again, then the new address
        ''' as the preset number. All three frames go to the old address in Camset.CurrentAddress,
        ''' which this method doesn't update.
        ''' </summary>
        Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
            Dim result As MsgBoxResult
            ChangeAddress = False
            ' An address of zero is allowed only after the user confirms; choosing Cancel returns
            ' False with nothing sent.
            If NewAddress = 0 Then
                result = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")
                If result = MsgBoxResult.Cancel Then
                    Exit Function
                End If
            End If
            ' Addresses above 254 are replaced by 1, and the form field is corrected to match.
            ' Example: 300 sends presets 60, 60 and 1.
            If NewAddress > 254 Then
                NewAddress = 1
                MicSettings.NewAddress.Text = 1
                MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
            End If
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(ADDRESS_CHANGE_PRESET)
            LearnPreset(NewAddress)
            ' True is returned once the three frames have been sent, whatever the replies were.
            ChangeAddress = True
        End Function

        Public Sub ResetMic() Implements Control.ResetMic

        End Sub

        Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults

        End Sub

        ''' <summary>
        ''' Maps the baud text to a reserved preset: 2400 to 28, 4800 to 41, 9600 to 40. Any other
        ''' text sends nothing, and Protocol has no effect here.
        ''' </summary>
        Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
            If BaudRate = "2400" Then
                LearnPreset(BAUD_2400)
            End If
            If BaudRate = "4800" Then
                LearnPreset(BAUD_4800)
            End If
            If BaudRate = "9600" Then
                LearnPreset(BAUD_9600)
            End If
        End Sub

        Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM

        End Sub

        Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM

        End Sub

        ''' <summary>
        ''' Each thermal setting is sent as two ThermalCommand frames, a setting code followed by
        ''' its value. The shutter uses code 121, with 0 here and 1 in ThermalCloseShutter.
        ''' </summary>
        Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
            ThermalCommand(121, 0)
            ThermalCommand(0, 0)
        End Sub

        Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
            ThermalCommand(121, 0)
            ThermalCommand(1, 0)
        End Sub

        Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
            ThermalCommand(10, 0)
            ThermalCommand(0, 0)
        End Sub

        Public Sub ThermalLowGain() Implements Control.ThermalLowGain
            ThermalCommand(10, 0)
            ThermalCommand(1, 0)
        End Sub

        Public Sub ThermalHighGain() Implements Control.ThermalHighGain
            ThermalCommand(10, 0)
            ThermalCommand(2, 0)
        End Sub

        Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
            ThermalCommand(17, 0)
            ThermalCommand(3, 0)
        End Sub

        Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
            ThermalCommand(17, 0)
            ThermalCommand(0, 0)
        End Sub

        Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
            ThermalCommand(11, 0)
            ThermalCommand(1, 0)
        End Sub

        Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
            ThermalCommand(11, 0)
            ThermalCommand(0, 0)
        End Sub

        Public Sub ThermalAGCModeHistogram() Implements Control.ThermalAGCModeHistogram
            ThermalCommand(19, 0)
            ThermalCommand(0, 0)
        End Sub

        Public Sub ThermalAGCModeLinear() Implements Control.ThermalAGCModeLinear
            ThermalCommand(19, 0)
            ThermalCommand(5, 0)
        End Sub

        Public Sub ThermalAGCModeOnceBright() Implements Control.ThermalAGCModeOnceBright
            ThermalCommand(19, 0)
            ThermalCommand(1, 0)
        End Sub

        Public Sub ThermalAGCModeAutoBright() Implements Control.ThermalAGCModeAutoBright
            ThermalCommand(19, 0)
            ThermalCommand(2, 0)
        End Sub

        Public Sub ThermalAGCModeManual() Implements Control.ThermalAGCModeManual
            ThermalCommand(19, 0)
            ThermalCommand(3, 0)
        End Sub

        Public Sub ThermalAGCModeLogarithmic() Implements Control.ThermalAGCModeLogarithmic
            ThermalCommand(19, 0)
            ThermalCommand(6, 0)
        End Sub

        Public Sub ThermalColourWhiteHot() Implements Control.ThermalColourWhiteHot
            ThermalCommand(16, 0)
            ThermalCommand(0, 0)
        End Sub

        Public Sub ThermalColourBlackHot() Implements Control.ThermalColourBlackHot
            ThermalCommand(16, 0)
            ThermalCommand(1, 0)
        End Sub

        Public Sub ThermalColourFusion() Implements Control.ThermalColourFusion
            ThermalCommand(16, 0)
            ThermalCommand(2, 0)
        End Sub

        Public Sub ThermalColourIronBow1() Implements Control.ThermalColourIronBow1
            ThermalCommand(16, 0)
            ThermalCommand(5, 0)
        End Sub

        Public Sub ThermalColourIronBow2() Implements Control.ThermalColourIronBow2
            ThermalCommand(16, 0)
            ThermalCommand(6, 0)
        End Sub

        Public Sub ThermalColourColour1() Implements Control.ThermalColourColour1
            ThermalCommand(16, 0)
            ThermalCommand(8, 0)
        End Sub

        Public Sub ThermalColourColour2() Implements Control.ThermalColourColour2
            ThermalCommand(16, 0)
            ThermalCommand(9, 0)
        End Sub

        Public Sub ThermalColourIceFire() Implements Control.ThermalColourIceFire
            ThermalCommand(16, 0)
            ThermalCommand(10, 0)
        End Sub

        Public Sub ThermalColourSepia() Implements Control.ThermalColourSepia
            ThermalCommand(16, 0)
            ThermalCommand(7, 0)
        End Sub

        Public Sub ThermalColourGlowBow() Implements Control.ThermalColourGlowBow
            ThermalCommand(16, 0)
            ThermalCommand(4, 0)
        End Sub

        Public Sub ThermalColourRainbow() Implements Control.ThermalColourRainbow
            ThermalCommand(16, 0)
            ThermalCommand(3, 0)
        End Sub

        ''' <summary>
        ''' Contrast is narrowed to Byte when it is passed on, so it needs to be in the range 0 to
        ''' 255.
        ''' </summary>
        Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
            ThermalCommand(20, 0)
            ThermalCommand(Contrast, 0)
        End Sub

        ''' <summary>
        ''' The 16-bit brightness is sent high byte first. Example: 1000 sends (21, 3) and then
        ''' (232, 0), since 1000 = 3 × 256 + 232.
        ''' </summary>
        Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
            ThermalCommand(21, Brightness \ 256)
            ThermalCommand(Brightness Mod 256, 0)
        End Sub

        Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
            ThermalCommand(12, 0)
            ThermalCommand(0, 0)
        End Sub

        ''' <summary>
        ''' Split the same way as brightness, under code 13. Example: 300 sends (13, 1) and then
        ''' (44, 0).
        ''' </summary>
        Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
            ThermalCommand(13, FFCPeriod \ 256)
            ThermalCommand(FFCPeriod Mod 256, 0)
        End Sub

        ''' <summary>
        ''' Parses text made of two-digit hex bytes separated by single other characters, then sends
        ''' those bytes as the payload of one frame and waits for a 4-byte reply. Example: "00 07 00
        ''' 05" becomes the bytes 00 07 00 05. A group that isn't exactly two digits, a doubled
        ''' separator or a trailing separator shows the format message and sends nothing.
        ''' </summary>
        Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
            Dim i As Integer
            Dim Chars As String = Nothing
            Data = Nothing
            For i = 1 To Len(Command)
                ' Digits and the capital letters A to F are collected into the current group; any
                ' other character ends that group.
                If IsNumeric(Mid(Command, i, 1)) Or Mid(Command, i, 1) Like "[A-F]" Then
                    Chars = Chars & Mid(Command, i, 1)
                Else
                    If Len(Chars) <> 2 Then
                        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                        Exit Sub
                    Else
                        Data = Data & Chr(Val("&H" & Chars))
                        Chars = Nothing
                    End If
                End If
            Next
            ' The last group has no separator after it, so it is checked and added here. Len of a
            ' Nothing string is 0, which is why a trailing separator fails this check.
            If Len(Chars) <> 2 Then
                MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
                Exit Sub
            Else
                Data = Data & Chr(Val("&H" & Chars))
                Chars = Nothing
            End If
            Send(Data, 4)
        End Sub

        ''' <summary>
        ''' Enables the form controls whose actions this class implements and disables the rest,
        ''' relabels the reverse and flip options, and reloads the baud list with 2400, 4800 and
        ''' 9600. Camset.EnableListChanges stays False from the first line until the last.
        ''' </summary>
        Public Sub SetupForm() Implements Control.SetupForm
            Camset.EnableListChanges = False
            Camset.ConfigureMicCommsButton.Enabled = True
            SettingsControl.SSBottomRightButton.Enabled = True
            SettingsControl.SSTopLeftButton.Enabled = True
            SettingsControl.ClearSoftStopsButton.Enabled = True
            SettingsControl.ClearNonDwellButton.Enabled = True
            SettingsControl.NDZBottomRightButton.Enabled = True
            SettingsControl.NDZTopLeftButton.Enabled = True
            PresetsTours.StartTourButton.Enabled = False
            PresetsTours.PresetTourNumberText.Enabled = False
            PresetsTours.TourMethod2DwellText.Enabled = False
            PresetsTours.TourMethod2SpeedText.Enabled = False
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
            CamsetSettings.TwoWire.Enabled = False
            CamsetSettings.HalfDuplex.Enabled = False
            CamsetSettings.FourWire.Enabled = False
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
            Camset.ResetMICToolStripMenuItem.Enabled = False
            MicSettings.NewAddress.Enabled = True
            Camset.CurrentAddress.Enabled = True
            Camset.SiteText.Visible = False
            Camset.SiteLabel.Visible = False
            Camset.CamsetBaudRateList.Enabled = True
            ' The current baud choice is saved, the list is rebuilt, and the choice is restored.
            ' If the old value isn't one of the three new items, nothing ends up selected and the
            ' port isn't set up below.
            Dim BaudString As String = Camset.CamsetBaudRateList.SelectedItem
            Camset.CamsetBaudRateList.Items.Clear()
            Camset.CamsetBaudRateList.Items.Add("2400")
            Camset.CamsetBaudRateList.Items.Add("4800")
            Camset.CamsetBaudRateList.Items.Add("9600")
            Camset.CamsetBaudRateList.SelectedItem = BaudString

            PresetsTours.PlayTourButton.Enabled = True
            PresetsTours.PatternTourNumberText.Enabled = False
            MicSettings.MicProtocolList.Enabled = False
            AuxQuickStart.AuxValueText.Enabled = False
            AuxQuickStart.AuxOnButton.Enabled = False
            AuxQuickStart.AuxOffButton.Enabled = False

            If Camset.CamsetBaudRateList.SelectedItem <> Nothing Then
                ' Camset.SetupCommPort is given the chosen rate with no parity, 8 data bits and 1
                ' stop bit.
                Camset.SetupCommPort(Integer.Parse(CStr(Camset.CamsetBaudRateList.SelectedItem)), System.IO.Ports.Parity.None, 8, 1)
            End If

            SettingsCamera.ApplyLensRecalButton.Enabled = False
            SettingsCamera.LensRecalPeriodText.Enabled = False
            SettingsCamera.LensRecalInactivityText.Enabled = False
            SettingsCamera.RecalibrateNowButton.Enabled = False
            SettingsControl.PanReverseOffRadio.Enabled = True
            SettingsControl.PanReverseOnRadio.Enabled = True
            ' Pan reverse keeps separate On and Off radios. Tilt reverse and image flip show only
            ' one radio, labelled Toggle, because each sends the same preset number for on and
            ' off.
            SettingsControl.PanReverseOnRadio.Text = "On"
            SettingsControl.PanReverseOffRadio.Visible = True
            SettingsControl.TiltReverseOffRadio.Enabled = True
            SettingsControl.TiltReverseOffRadio.Visible = False
            SettingsControl.TiltReverseOnRadio.Enabled = True
            SettingsControl.TiltReverseOnRadio.Text = "Toggle"
            SettingsIRLowlight.AutoLowlightOffRadio.Enabled = True
            SettingsIRLowlight.AutoLowlightOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Enabled = True
            SettingsControl.ImageFlipOnRadio.Enabled = True
            SettingsControl.ImageFlipOffRadio.Visible = False
            SettingsControl.ImageFlipOnRadio.Text = "Toggle"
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
            SettingsCamera.CameraPowerOffRadio.Enabled = False
            SettingsCamera.CameraPowerOnRadio.Enabled = False
            SettingsIRLowlight.MaxGainList.Enabled = False
            SettingsIRLowlight.MinShutterList.Enabled = False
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
            SettingsControl.SetHomeTimeButton.Enabled = True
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
            CommsTesting.CommsTestResults2Text.Enabled = False
            CommsTesting.DetectAllMicsButton.Enabled = False
            CommsTesting.CommsTestResultsText.Enabled = True
            CommsTesting.CommsTestButton.Enabled = True
            CommsTesting.AlarmCommsTestRadio.Enabled = False
            CommsTesting.CamCommsTestRadio.Enabled = False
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
            ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = True
            ReMapPelcoAux.ReMapAuxSetButton.Enabled = True
            ReMapPelcoAux.ReMapAuxFunctionList.Enabled = True
            ReMapPelcoAux.ReMapAuxNumberList.Enabled = True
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
            ' Set back to True only after the baud list has been rebuilt and the port set up.
            Camset.EnableListChanges = True
        End Sub

        Public Sub GetMicStatus() Implements Control.GetMicStatus
        End Sub

        ''' <summary>
        ''' The auto home mode is chosen by learning preset 34 for a preset, 35 for a tour or 36 for
        ''' off.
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
            LearnPreset(AUTO_ALARM_GOTO_PRESET)
        End Sub

        ''' <summary>
        ''' Sends four learn-preset frames: 31 twice, then the aux number and the function, each
        ''' plus 1. Example: AuxNumber 0 and AuxFunction 3 send 31, 31, 1, 4.
        ''' </summary>
        Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(REMAP_AN_AUX)
            LearnPreset(AuxNumber + 1)
            LearnPreset(AuxFunction + 1)
        End Sub

        Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
        End Sub

        Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
            Dim Response As String
            Response = Nothing
            Return Response
        End Function

        ''' <summary>
        ''' Goes to preset 240 + PresetNumber - 1, so preset 1 goes to 240 and preset 10 to 249.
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
            LearnPreset(IR_ILLUMINATION_ON_PRESET)
        End Sub

        Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
            LearnPreset(IR_ILLUMINATION_OFF_PRESET)
        End Sub

        ''' <summary>
        ''' Each configuration is two PrivacyCommand frames: 50 hex with one value, then 08 hex with
        ''' another. Upright sends 50/01 followed by 08/07.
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

        ''' <summary>
        ''' Uses command letter } with the parameter number and the value as the two data bytes,
        ''' then waits for a 4-byte reply like the other commands.
        ''' </summary>
        Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
            Data = Chr(0) & "}" & Chr(MotorParameter) & Chr(Value)
            Send(Data, 4)
        End Sub

        Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite

        End Sub

#End Region
#End Region
    End Class
End Module
