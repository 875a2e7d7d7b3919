''' <summary>
''' Drives a pan/tilt camera mount over a serial link by building short binary payloads and passing
''' each one to Send. Send adds a length byte and a two-byte address in front and a 7-bit checksum
''' at the end, then hands the frame to Communications.Transmit. The movement methods only set
''' latched flags and speeds; ManualControl then rebuilds one three-byte motion command from all of
''' them, so motions combine until StopMic clears them. Presets, aux switches, thermal settings and
''' privacy functions each wrap a fixed opcode. Replies arrive byte by byte through ReceiveData,
''' which either fills a fixed-length reply that WaitForResponse polls for (callers must set
''' ResponseLength and CommandResponse before sending) or parses CR/LF-framed boot text for a device
''' ID; SetupForm enables the UI controls this class acts on.
''' </summary>
Module Bosch_MIC_412_Module
  Public Class Bosch_MIC_412
    Implements Control


    ''' <summary>
    ''' Scratch payload shared by every command builder. Each builder overwrites it completely
    ''' before calling Send, and Send takes its argument ByVal, so the framing Send adds never
    ''' appears in this field.
    ''' </summary>
    Dim Data As String

    ''' <summary>
    ''' Latched motion state read by ManualControl. A flag stays set until StopMic or the opposite
    ''' direction call changes it, so each motion command describes the whole current motion, not
    ''' just the latest request. For example, Up followed by Left tilts and pans at once.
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
    ''' Starts True so that ManualControl adds no iris bits until IrisOpen or IrisClose clears it;
    ''' StopMic sets it back to True.
    ''' </summary>
    Dim StopIris As Boolean = True
    Dim FocusOn As Boolean

    ''' <summary>
    ''' Reply text built by ReceiveData. In command mode it holds the raw reply bytes; in boot mode
    ''' it holds only printable characters. WaitForResponse empties it at the start of every wait.
    ''' </summary>
    Dim Response As String
    ''' <summary>
    ''' Last byte handled by ReceiveData. An LF here followed by a CR marks the start of a boot
    ''' message.
    ''' </summary>
    Dim PreviousByte As Byte
    ''' <summary>
    ''' Holds MessageTypeNothing or MessageTypeBoot; ReceiveData switches between the two to frame
    ''' boot text.
    ''' </summary>
    Dim MessageType As Byte
    ''' <summary>
    ''' Counts bytes received in boot mode; it is reset when a boot message starts.
    ''' </summary>
    Dim ReceiveCount As Integer
    ''' <summary>
    ''' Number of reply bytes ReceiveData collects before it flags the reply as complete. PotTest
    ''' sets 37, and GetTempHumidity and GetTimers set 11.
    ''' </summary>
    Dim ResponseLength As Integer
    ''' <summary>
    ''' Set True by ReceiveData once ResponseLength bytes are in. WaitForResponse clears it on entry
    ''' and then polls it.
    ''' </summary>
    Dim ResponseSaved As Boolean
    ''' <summary>
    ''' Chooses what the next PotTest call does. 0 polls the status reply; 1 to 9 send one command
    ''' and then reset this to 0. It is set from outside through SetPotTestControl.
    ''' </summary>
    Dim PotTestControl As Integer
    ''' <summary>
    ''' Switches ReceiveData between collecting a fixed-length command reply (True) and parsing
    ''' CR/LF-framed boot text (False). Every method that sets it True clears it again when it
    ''' finishes.
    ''' </summary>
    Dim CommandResponse As Boolean
    Dim CommsDirection As Byte
    Dim StartCommsSelection As Integer
    Dim TestCancelled As Boolean
    Dim XPos As Integer

    ''' <summary>
    ''' Highest ordinary preset number, returned by MaxPreset. The reserved numbers below all lie
    ''' above it.
    ''' </summary>
    Const MaxPresetNo As Integer = 34
    Const MessageTypeNothing As Integer = 0
    Const MessageTypeBoot As Integer = 1
    Const MessageTypeReply As Integer = 2

    ''' <summary>
    ''' Upper clamp applied by ScaleSpeed; the result must fit in the low four bits of the first
    ''' motion byte.
    ''' </summary>
    Const MaxSpeed As Integer = 15

    ''' <summary>
    ''' Reserved preset numbers. This class sends them with LearnPreset to trigger wash, home,
    ''' alarm, end-stop, soft-limit, non-dwell and privacy functions.
    ''' </summary>
    Const WASHWIPE_PRESET As Integer = 47
    Const HOME_POSITION As Integer = 48
    Const AUTO_ALARM_GOTO_PRESET As Integer = 49
    Const MULTI_ALARM_PRESET As Integer = 35
    Const FIND_END_STOPS As Integer = 115
    Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 95
    Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 96
    Const NONDWELL_TOP_LEFT_PRESET As Integer = 97
    Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 98
    ''' <summary>
    ''' Marks the range 99 to 113 that the individual privacy constants fill. PRIVACY_SET_CURSOR
    ''' shares 99 with PRIVACY_PRESET_START, and PRIVACY_SET_WHOLE shares 113 with
    ''' PRIVACY_PRESET_END.
    ''' </summary>
    Const PRIVACY_PRESET_START As Integer = 99
    Const PRIVACY_PRESET_END As Integer = 113
    Const PRIVACY_SET_WHOLE As Integer = 113
    Const PRIVACY_CLEAR_WHOLE As Integer = 112
    Const PRIVACY_UNCOVER_ALL As Integer = 111
    Const PRIVACY_REPLACE_ALL As Integer = 110
    Const PRIVACY_SHOW_STYLE As Integer = 109
    Const PRIVACY_HIDE_STYLE As Integer = 108
    Const PRIVACY_SET_STYLE As Integer = 107
    Const PRIVACY_SET_CENTRAL As Integer = 106
    Const PRIVACY_CLEAR_CENTRAL As Integer = 105
    Const PRIVACY_SHOW_CURSOR As Integer = 104
    Const PRIVACY_HIDE_CURSOR As Integer = 103
    Const PRIVACY_SAVE_PARAMETER As Integer = 102
    Const PRIVACY_LOAD_PARAMETER As Integer = 101
    Const PRIVACY_INIT_PARAMETER As Integer = 100
    Const PRIVACY_SET_CURSOR As Integer = 99


    ''' <summary>
    ''' Aux function numbers passed to SetAux. Values of 128 and above (246, 292 and 401 to 418) go
    ''' through SetAux's high-bit branch. Aux_Lowlight has the same value, 4, as Aux_Auto_Focus.
    ''' </summary>
    Const Aux_Auto_Pan As Integer = 2
    Const Aux_Auto_Iris As Integer = 3
    Const Aux_Auto_Focus As Integer = 4
    Const Aux_Play_Preset_Tour_2 As Integer = 7
    Const Aux_Play_Preset_Tour_1 As Integer = 8
    Const Aux_Home_To_Preset As Integer = 9
    Const Aux_IR As Integer = 57
    Const Aux_OSD As Integer = 60
    Const Aux_Display_Software_Version As Integer = 66
    Const Aux_Digital_Zoom As Integer = 80
    Const Aux_Lowlight As Integer = 4
    Const Aux_Wipe As Integer = 401
    Const Aux_Wash As Integer = 402
    Const Aux_WashWipe As Integer = 403
    Const Aux_PTZ_Scale As Integer = 404
    Const Aux_Auto_IR As Integer = 406
    Const Aux_Auto_Lowlight As Integer = 407
    Const Aux_Pan_Reverse As Integer = 409
    Const Aux_Tilt_Reverse As Integer = 410
    Const Aux_Image_Flip As Integer = 411
    Const Aux_Auto_Alarm As Integer = 412
    Const Aux_MultiAlarm As Integer = 413
    Const Aux_Photocell_IR As Integer = 414
    Const Aux_Captions As Integer = 415
    Const Aux_Learn_Preset_Tour As Integer = 418
    Const Aux_Address_1 As Integer = 246
    Const Aux_Set_Tour_1_to_5 As Integer = 17
    Const Aux_Address_2 As Integer = 292
    Const Aux_AutoHome As Integer = 22

    ''' <summary>
    ''' Last speed percentages requested by Left/Right and Up/Down. ManualControl converts them to 1
    ''' to 15 through ScaleSpeed.
    ''' </summary>
    Private PanSpeed As Integer
    Private TiltSpeed As Integer

    ''' <summary>
    ''' Only CommsDirection is assigned here. Every other field starts at its type default, except
    ''' StopIris, which is initialised to True.
    ''' </summary>
    Public Sub New()
      CommsDirection = 2
    End Sub

    Public Function GetPosition() As MICPosition Implements Control.GetPosition
    End Function

    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
    End Sub
    ''' <summary>
    ''' Stores the current position under reserved preset 48 using the learn command, for example
    ''' the payload [7, 4, 48].
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition
      LearnPreset(HOME_POSITION)
    End Sub

    ''' <summary>
    ''' One step of the potentiometer test. With PotTestControl at 0 it requests a status reply,
    ''' parses it, and updates the running PWM statistics, the labels, the XML log and the graph.
    ''' With 1 to 9 it sends a single move, stop or preset command and drops back to 0, so the next
    ''' call polls again.
    ''' </summary>
    Public Sub PotTest() Implements Control.PotTest

      ' Bosch Potentiometer Test Routine
      ResponseLength = 37

      ' ResponseLength is set to 37 just before this switch. That covers every hex field read
      ' below, the last of which ends at character 36.
      Select Case PotTestControl

        Case 0
          ' CommandResponse must be True before Send so that ReceiveData collects the reply as raw
          ' bytes instead of treating them as boot text.
          Data = "!" & Chr(0) & Chr(0)
          CommandResponse = True
          Send(Data)

          ' Waits up to 500 ms for all 37 bytes. A short or missing reply leaves ResponseSaved
          ' False and takes the Else path.
          If WaitForResponse(500) Then
            ' Fields are ASCII hex, four characters each; for example, characters 13 to 16 reading
            ' "01F4" give 500. As read here, the layout is 5-8 pan speed, 9-12 pan PWM, 13-16 pan
            ' position, 21-24 tilt speed, 25-28 tilt PWM, 29-32 tilt position and 33-36 supply
            ' reading. Val stops at the first character that is not a hex digit.
            Dim PanPosition As Integer = CInt(Val("&H" & Mid(Response, 13, 4)))
            Dim PanPWM As Integer
            ' These locals hide the class fields PanSpeed and TiltSpeed, so the values parsed here
            ' do not change the speeds that ManualControl sends.
            Dim PanSpeed As Integer
            Dim TiltPosition As Integer = CInt(Val("&H" & Mid(Response, 29, 4)))
            Dim TiltPWM As Integer
            Dim TiltSpeed As Integer
            Dim PSUReading As Integer
            Dim PSULevel As Single

            PanPWM = CInt(Val("&H" & Mid(Response, 9, 4)))
            PanSpeed = CInt(Val("&H" & Mid(Response, 5, 4)))

            TiltPWM = CInt(Val("&H" & Mid(Response, 25, 4)))
            TiltSpeed = CInt(Val("&H" & Mid(Response, 21, 4)))

            PSUReading = CInt(Val("&H" & Mid(Response, 33, 4)))

            ' The supply scaling depends on which control card radio is selected. For example, a
            ' reading of 600 shows 600 * 2 / 100 = 12.00 V with the 6E card, and 600 * 0.04981 =
            ' 29.886, displayed as "29.89 V", otherwise.
            If MotorTestSettings.MotorTest6EControlCardRadio.Checked = True Then
              PSULevel = PSUReading * 2 / 100
            Else
              PSULevel = PSUReading * 0.04981
            End If


            ' Extremes, totals and counts live on Camset, so they accumulate across PotTest calls;
            ' nothing in this class resets them.
            If PanPWM < Camset.MinPanPWM Then Camset.MinPanPWM = PanPWM
            If PanPWM > Camset.MaxPanPWM Then Camset.MaxPanPWM = PanPWM
            If TiltPWM < Camset.MinTiltPWM Then Camset.MinTiltPWM = TiltPWM
            If TiltPWM > Camset.MaxTiltPWM Then Camset.MaxTiltPWM = TiltPWM

            Camset.PotTestReading += 1
            Camset.PWMCount += 1

            Camset.PanPWMTotal += PanPWM
            Camset.TiltPWMTotal += TiltPWM


            ' PWMCount was just incremented, so the division here never divides by zero. For
            ' example, pan PWM readings of 100, 120 and 140 give a total of 360, a count of 3 and
            ' an average of 120.
            Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount
            Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount

            ' Positions, PWMs and speeds are shown as plain decimal numbers; only the supply level
            ' gets a fixed "0.00" format and a unit.
            MotorTestMain.PanPosLabel.Text = Format(PanPosition)
            MotorTestMain.PanPWMLabel.Text = Format(PanPWM)
            MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed)
            MotorTestMain.TiltPosLabel.Text = Format(TiltPosition)
            MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM)
            MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed)
            MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM)
            MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM)
            MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM)
            MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM)
            MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM)
            MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM)
            MotorTestMain.PSULevelLabel.Text = Format(PSULevel, "0.00") & " V"

            ' The XML log is keyed by PWMCount while the graph is keyed by PotTestReading; both
            ' were incremented together above, so they advance in step.
            MotorTestMain.WritePotTestToXML(Camset.PWMCount, PanPosition, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, _
                                 TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

            MotorTestMain.PlotGraph(Camset.PotTestReading, PanPosition, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, _
                                 TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSULevel)

          Else
            ' If there is no response must assume we have not connected
            Camset.Delay(1000)
            ' On a timeout, a one-second pause comes before the partial reply is discarded, so the
            ' next poll starts with an empty buffer.
            Response = ""
          End If

          ' Cleared on both paths, so bytes that arrive later are parsed as boot text again.
          CommandResponse = False
        ' Cases 1 to 4 use the motor-test trackbar value as a speed percentage. Because the
        ' direction flags latch, for example Up followed by Left leaves both axes moving until
        ' case 5 sends StopMic.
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

        ' Cases 6 to 9 learn or recall presets 1 and 2. These are ordinary presets, so they
        ' overwrite whatever the user stored there.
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

      ' Runs after every case, including PotTestControl values outside 0 to 9, which send nothing.
      Camset.Delay(50)

    End Sub
    ''' <summary>
    ''' Handles one received byte. Every byte is first passed in hex to Communications.Receive. In
    ''' command mode the byte is appended to Response until ResponseLength is reached. Otherwise, an
    ''' LF then CR opens a boot message, printable bytes are stored, and the next LF closes the
    ''' message, pulls out the ID and resets the framing state.
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData

      Dim StartPosition As Integer = 0
      Dim NewAddress As String = ""

      Communications.Receive(Utils.CharToHex(Receive))

      ' Command mode stores every byte unfiltered, including CR, LF and zero bytes, because the
      ' callers parse the reply by character position.
      If CommandResponse = True Then
        ' A Command Response is normally the response to a transmitted characterString and if one is 
        ' expected theich is required to wait for it, a response routine such as is shown for Bosch
        ' 412 should be called

        Response &= Chr(Receive)

        ' The test is >=, so bytes beyond ResponseLength keep being appended and ResponseSaved
        ' stays True until the next WaitForResponse clears both. The status label is rebuilt from
        ' the whole reply each time a byte arrives past the limit.
        If Len(Response) >= ResponseLength Then

          ResponseSaved = True


          Camset.ReceiveStatusLabel.Text = "Receive :: "
          For t As Integer = 1 To Len(Response)
            Camset.ReceiveStatusLabel.Text &= Utils.CharToHex(Asc(Mid(Response, t, 1))) & ","
          Next
        End If
      Else
        ' Normal Plain Old Receive Handling
        ' Handles incoming data and outputs it to a suitable control

        If Receive = 10 Then
          ' An LF ends the current line. Only a line collected in boot mode is parsed; in idle
          ' mode the LF merely resets state and, through PreviousByte, arms detection of the next
          ' CR.
          If MessageType = MessageTypeBoot Then

            ' We have a Boot ID message and are looking for the ID
            StartPosition = InStr(Response, "ID is:")

            ' InStr is 1-based and returns 0 when the marker is missing, so a boot line without
            ' "ID is:" is still appended to BootMessage below but changes no address.
            If StartPosition > 0 Then
              ' We have found the start of the ID 

              ' Extract the digits from the rest of the message
              For ExtractDigits As Integer = 1 To 5
                ' Looks at the five characters right after the six-character marker, StartPosition
                ' + 6 to + 10, and keeps only the digits without stopping at other characters. For
                ' example, "ID is: 42 ok" examines " 42 o" and yields "42".
                If Mid(Response, StartPosition + 5 + ExtractDigits, 1) Like "[0-9]" Then
                  NewAddress = NewAddress & (Mid(Response, StartPosition + 5 + ExtractDigits, 1))
                Else
                  ' Do nothing 
                End If
              Next

              ' The boot box is cleared only when an ID line is found, so it then shows text from
              ' that line onward.
              Camset.BootMessage.Text = ""

              ' Only a non-empty result replaces the current address. Send reads this text box for
              ' every later frame, so all following commands go to the ID just reported.
              If NewAddress <> "" Then Camset.CurrentAddress.Text = NewAddress
            End If

            ' Every completed boot line is appended with CR/LF, whether or not it contained an ID.
            Camset.BootMessage.Text &= Response & vbCrLf

          End If

          ' Runs after every LF in either mode, so a new message starts with an empty buffer and
          ' framing goes back to idle.
          Response = ""
          ResponseSaved = False
          MessageType = MessageTypeNothing

        End If

        ' Boot framing: an LF followed immediately by a CR starts a boot message. Both branches
        ' exit before PreviousByte is updated, so after an LF, PreviousByte stays 10 through any
        ' other idle bytes, and a CR arriving later still opens a boot message.
        If MessageType = MessageTypeNothing And PreviousByte = 10 Then

          ' The CR itself is not stored; the boot message's text begins with the next byte.
          If Receive = 13 Then
            MessageType = MessageTypeBoot
            ReceiveCount = 0
            Exit Sub

          Else

            ' We must have CR then LF to denote a Boot Message
            Exit Sub
          End If

        ElseIf MessageType = MessageTypeBoot Then
          ' Store all usable characters in the panel

          If Receive >= 32 And Receive <= 127 Then Response &= Chr(Receive)
          ' Counts every byte in boot mode, including control bytes that the range test above
          ' leaves out of Response.
          ReceiveCount += 1


        End If

      End If

      ' Reached in command mode and for idle bytes not preceded by an LF. The two early exits
      ' above skip it.
      PreviousByte = Receive

    End Sub

    ''' <summary>
    ''' Clears Response and ResponseSaved, then spins the message loop until ReceiveData completes a
    ''' reply or WaitmS elapses, and returns whether the reply completed. Any bytes that arrived
    ''' between the caller's Send and this call are discarded by the clear. ResponseSaved is only
    ''' set while CommandResponse is True, so in any other mode the wait always runs to its timeout.
    ''' </summary>
    Public Function WaitForResponse(ByVal WaitmS As Integer) As Boolean

      Dim TimeOut As Double

      ResponseSaved = False
      Response = ""

      TimeOut = DateAndTime.Timer

      ' DateAndTime.Timer is in seconds since midnight, so WaitmS is converted to seconds; 500 ms
      ' gives 0.5.
      Do Until ResponseSaved = True Or ((DateAndTime.Timer - TimeOut + 86400) Mod 86400) >= (WaitmS / 1000)
        ' Lets pending UI and other queued events run during the poll, since the wait never
        ' blocks; those events run on this same thread, and any of them can start other commands
        ' that share Data and Response.
        Application.DoEvents()
      Loop

      Return ResponseSaved

    End Function

    ''' <summary>
    ''' The value takes effect on the next PotTest call. Values 1 to 9 run once and then fall back
    ''' to polling.
    ''' </summary>
    Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl

      PotTestControl = Control

    End Sub

    Public Function MaxPreset() As Integer Implements Control.MaxPreset

      Return MaxPresetNo

    End Function

    ''' <summary>
    ''' Builds the payload [7, MSB + 5, LSB] for recalling a preset. Below 128 the preset goes
    ''' straight into LSB; above that, LSB keeps the low seven bits and MSB is bits 7 to 9 halved.
    ''' For example, preset 130 gives LSB 2 and MSB (130 And 896) \ 2 = 64, so the payload is [7,
    ''' 69, 2]. Bits above 9 are dropped, so 1024 encodes the same as 0.
    ''' </summary>
    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset

      Dim LSB As Integer = 0
      Dim MSB As Integer = 0

      Data = Chr(7)
      If Preset < 128 Then
        LSB = Preset
      Else
        LSB = Preset And 127
        MSB = (Preset And 896) \ 2
      End If

      Data &= Chr(MSB + 5) & Chr(LSB)

      Send(Data)

    End Sub
    ''' <summary>
    ''' Same preset encoding as GotoPreset but with opcode offset 4; for example, FIND_END_STOPS
    ''' (115) gives [7, 4, 115]. The 50 ms pause comes before every learn, which spaces out
    ''' back-to-back learns such as those in PotTest and the special-function wrappers.
    ''' </summary>
    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset

      Dim LSB As Integer = 0
      Dim MSB As Integer = 0

      Data = Chr(7)
      If Preset < 128 Then
        LSB = Preset
      Else
        LSB = Preset And 127
        MSB = (Preset And 896) \ 2
      End If

      Data &= Chr(MSB + 4) & Chr(LSB)
      Camset.Delay(50)

      Send(Data)

    End Sub

    ''' <summary>
    ''' Maps a percentage to a speed from 1 to 15. Assigning the Double 0.15 * SpeedPercent to an
    ''' Integer rounds half to even: 50 gives 7.5, which becomes 8; 30 gives 4.5, which becomes 4;
    ''' 100 gives 15. Any result below 1, including the 0 from a zero percentage, is raised to 1, so
    ''' a requested axis always moves at least at speed 1.
    ''' </summary>
    Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer

      Dim Speed As Integer

      Speed = 0.15 * SpeedPercent

      If Speed < 1 Then Speed = 1
      If Speed > MaxSpeed Then Speed = MaxSpeed

      Return Speed

    End Function

    ''' <summary>
    ''' Rebuilds the whole motion command [5, byte1, byte2, byte3] from the latched flags each time,
    ''' so every call restates all axes. Byte1 holds &amp;H70 unless slow zoom is ticked, plus the
    ''' tilt speed. Byte2 holds the pan speed times 8 (8 to 120), the iris bits and the focus-far
    ''' bit. Byte3 holds the focus-near, zoom, tilt and pan direction bits. For example, Up at 50%
    ''' with slow zoom off sends [5, &amp;H78, 0, 8].
    ''' </summary>
    Public Sub ManualControl()

      Dim ControlByte As Integer = 0

      Data = Chr(5)

      If AuxQuickStart.SlowZoomCheck.Checked = False Then ControlByte = &H70

      If TiltOn = True Then ControlByte += ScaleSpeed(TiltSpeed)

      Data &= Chr(ControlByte)

      ControlByte = 0

      If PanOn = True Then ControlByte = ScaleSpeed(PanSpeed) * 8

      ' With StopIris set, no iris bits are added. Otherwise exactly one of close (2) or open (4)
      ' is added; these never collide with the pan speed, which occupies bits 3 to 6.
      If StopIris = True = True Then
      Else
        If CloseIris = True Then
          ControlByte += 2
        Else
          ControlByte += 4
        End If
      End If

      ' Focus direction is split across two bytes: far adds 1 to byte2 here, while near adds &H40
      ' to byte3 below.
      If FocusOn = True Then If FocusFarBit = True Then ControlByte += 1

      Data &= Chr(ControlByte)

      ControlByte = 0

      If FocusOn = True Then If FocusFarBit = False Then ControlByte += &H40

      ' Out adds 16 and in adds 32. If ZoomOn is False, neither bit is set, which the mount reads
      ' as no zoom.
      If ZoomOn = True Then
        If ZoomOutBit = True Then
          ControlByte += 16
        Else
          ControlByte += 32
        End If
      End If

      ' Direction bits for an axis are added only while that axis is on, so StopMic's cleared
      ' flags produce a byte3 of 0.
      If TiltOn = True Then
        If TiltDown = True Then ControlByte += 4 Else ControlByte += 8
      End If

      If PanOn = True Then
        If PanRight = True Then ControlByte += 1 Else ControlByte += 2
      End If

      Data &= Chr(ControlByte)

      Send(Data)

      ' Wait for the reply to come back
      If CamsetSettings.TwoWire.Checked = False Then
        ' The reply wait depends only on the TwoWire check box, which SetupForm disables but does
        ' not change. Because CommandResponse is normally False here, ResponseSaved never becomes
        ' True and this call acts as a fixed pause of Camset.DefaultWait. Its result is not used.
        WaitForResponse(Camset.DefaultWait)
      End If

    End Sub

    ''' <summary>
    ''' Frames a payload as [length, address MSB, address LSB, payload..., checksum] and transmits
    ''' it. The length byte is the payload length + 3 + 128, so a three-byte GotoPreset payload
    ''' gives 134. The address sent is the displayed address minus one, split into two 7-bit halves;
    ''' for example, 200 becomes 199, giving LSB 71 and MSB 1.
    ''' </summary>
    Public Sub Send(ByVal Data As String)

      Dim Address As Integer
      Dim LSB As Integer = 0
      Dim MSB As Integer = 0
      Dim CheckSum As Integer = 0
      Dim Pos As Integer
      Dim MessageLength As Integer = Len(Data) + 3 + 128

      ' Read from the text box on every call, so changing Camset.CurrentAddress (as ChangeAddress
      ' and ReceiveData do) redirects all later frames.
      Address = Val(Camset.CurrentAddress.Text) - 1

      If Address < 128 Then
        LSB = Address
      Else
        LSB = Address And 127
        ' &H3F80 keeps bits 7 to 13, so addresses up to 16383 split cleanly into two 7-bit bytes.
        ' This matches the limit that ChangeAddress enforces.
        MSB = (Address And &H3F80) \ 128
      End If

      Data = Chr(MessageLength) & Chr(MSB) & Chr(LSB) & Data

      ' Calculate MODULO 128 Checksum to send off on end of message.
      CheckSum = 0
      ' Sums the character codes of the header and payload together. For example, GotoPreset(1) at
      ' displayed address 1 gives 134 + 0 + 0 + 7 + 5 + 1 = 147, and 147 And 127 = 19.
      For Pos = 1 To Len(Data) : CheckSum += Asc(Mid(Data, Pos, 1)) : Next
      CheckSum = CheckSum And 127

      Data &= Chr(CheckSum)

      Communications.Transmit(Data)

    End Sub

    ''' <summary>
    ''' Builds [7, MSB + 1, LSB] to switch an aux function on and [7, MSB + 2, LSB] to switch it
    ''' off. At 128 and above, LSB keeps the low seven bits and MSB is bits 7 to 9 shifted right by
    ''' three, which is a multiple of 16. For example, Aux_Wipe (401) gives LSB 17 and MSB 384 \ 8 =
    ''' 48, so on is [7, 49, 17]; aux 3 on is [7, 1, 3].
    ''' </summary>
    Public Sub SetAux(ByVal AuxNumber As Integer, ByVal State As Boolean)

      Dim LSB As Integer = 0
      Dim MSB As Integer = 0

      Data = Chr(7)
      If AuxNumber < 128 Then
        LSB = AuxNumber
      Else
        LSB = AuxNumber And 127
        MSB = (AuxNumber And &H380) \ 8
      End If

      If State = True Then Data &= Chr(MSB + 1) & Chr(LSB) Else Data &= Chr(MSB + 2) & Chr(LSB)

      Send(Data)

    End Sub
    ''' <summary>
    ''' Sets only the tilt flags and speed; any pan, zoom or focus still latched is resent with it.
    ''' Down below differs only in TiltDown, which selects bit 4 instead of bit 8 in byte3.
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
    ''' Sets only the pan flags and speed, keeping any latched tilt motion. Right below differs only
    ''' in PanRight, which selects bit 1 instead of bit 2 in byte3.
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
    ''' Clears every motion flag and restores StopIris, then sends the resulting command. With slow
    ''' zoom unticked this is [5, &amp;H70, 0, 0]. The focus-far, zoom-out and direction flags keep
    ''' their old values, but they have no effect while the matching On flag is False.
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
    ''' Zoom stays latched until StopMic, so later pan or tilt commands keep zooming too. ZoomOut
    ''' differs only in ZoomOutBit.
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
    ''' Focus stays latched like zoom. Near sets bit &amp;H40 in byte3, while FocusFar sets bit 1 in
    ''' byte2.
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
    ''' Sends one command with the iris-open bit plus any latched motion, then StopMic immediately
    ''' sends a stop for everything. The iris therefore moves only for the gap between the two
    ''' frames, mostly ManualControl's reply wait, and any pan, tilt, zoom or focus in progress
    ''' stops too. IrisClose below behaves the same with the close bit.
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
    ''' Aux 3 on gives [7, 1, 3]; ManualIris sends the off form, [7, 2, 3].
    ''' </summary>
    Public Sub AutoIris() Implements Control.AutoIris

      SetAux(Aux_Auto_Iris, True)

    End Sub

    Public Sub ManualIris() Implements Control.ManualIris

      SetAux(Aux_Auto_Iris, False)

    End Sub

    ''' <summary>
    ''' Aux 4 on gives [7, 1, 4]; ManualFocus sends [7, 2, 4].
    ''' </summary>
    Public Sub AutoFocus() Implements Control.AutoFocus

      SetAux(Aux_Auto_Focus, True)

    End Sub

    Public Sub ManualFocus() Implements Control.ManualFocus

      SetAux(Aux_Auto_Focus, False)

    End Sub

    ''' <summary>
    ''' Takes its on/off state from the check box rather than from an argument, so the command
    ''' matches the box at the moment of the call. Aux 401 gives [7, 49, 17] when ticked and [7, 50,
    ''' 17] when not. The wrappers that follow read their own boxes in the same way.
    ''' </summary>
    Public Sub Wiper() Implements Control.Wiper

      SetAux(Aux_Wipe, AuxQuickStart.WiperCheck.Checked)

    End Sub

    ''' <summary>
    ''' Aux 404: 404 And 127 = 20, with MSB 48, so ticked gives [7, 49, 20].
    ''' </summary>
    Public Sub PTZScale() Implements Control.PTZScale

      SetAux(Aux_PTZ_Scale, AuxQuickStart.PTZScaleCheck.Checked)

    End Sub

    ''' <summary>
    ''' Aux 402 gives LSB 18, so ticked sends [7, 49, 18] and unticked sends [7, 50, 18].
    ''' </summary>
    Public Sub Washer() Implements Control.Washer

      SetAux(Aux_Wash, AuxQuickStart.WasherCheck.Checked)

    End Sub

    ''' <summary>
    ''' Aux 57 is below 128, so the payload is [7, 1, 57] or [7, 2, 57].
    ''' </summary>
    Public Sub IR() Implements Control.IR

      SetAux(Aux_IR, AuxQuickStart.IRCheck.Checked)

    End Sub

    ''' <summary>
    ''' Aux 80 is below 128, giving [7, 1, 80] or [7, 2, 80].
    ''' </summary>
    Public Sub DigitalZoom() Implements Control.DigitalZoom

      SetAux(Aux_Digital_Zoom, AuxQuickStart.DZCheck.Checked)

    End Sub

    ''' <summary>
    ''' Aux 2 follows the auto-pan box: [7, 1, 2] or [7, 2, 2].
    ''' </summary>
    Public Sub AutoPan() Implements Control.AutoPan

      SetAux(Aux_Auto_Pan, AuxQuickStart.AutoPanCheck.Checked)

    End Sub

    ''' <summary>
    ''' Aux 409 gives LSB 25 and MSB 48, so on is [7, 49, 25] and off, below, is [7, 50, 25].
    ''' </summary>
    Public Sub PanReverseOn() Implements Control.PanReverseOn

      SetAux(Aux_Pan_Reverse, True)

    End Sub

    Public Sub PanReverseOff() Implements Control.PanReverseOff

      SetAux(Aux_Pan_Reverse, False)

    End Sub


    ''' <summary>
    ''' Aux 410 gives LSB 26, so on is [7, 49, 26] and off is [7, 50, 26].
    ''' </summary>
    Public Sub TiltReverseOn() Implements Control.TiltReverseOn

      SetAux(Aux_Tilt_Reverse, True)

    End Sub

    Public Sub TiltReverseOff() Implements Control.TiltReverseOff

      SetAux(Aux_Tilt_Reverse, False)

    End Sub

    ''' <summary>
    ''' Aux 411 gives LSB 27, so on is [7, 49, 27] and off is [7, 50, 27].
    ''' </summary>
    Public Sub ImageFlipOn() Implements Control.ImageFlipOn

      SetAux(Aux_Image_Flip, True)

    End Sub

    Public Sub ImageFlipOff() Implements Control.ImageFlipOff

      SetAux(Aux_Image_Flip, False)

    End Sub

    ''' <summary>
    ''' Aux 403 gives LSB 19, so on is [7, 49, 19] and off is [7, 50, 19].
    ''' </summary>
    Public Sub WashWipeOn() Implements Control.WashWipeOn

      SetAux(Aux_WashWipe, True)

    End Sub

    Public Sub WashWipeOff() Implements Control.WashWipeOff

      SetAux(Aux_WashWipe, False)

    End Sub

    ''' <summary>
    ''' Aux 412 gives LSB 28, so on is [7, 49, 28] and off is [7, 50, 28].
    ''' </summary>
    Public Sub AutoAlarmOn() Implements Control.AutoAlarmOn

      SetAux(Aux_Auto_Alarm, True)

    End Sub

    Public Sub AutoAlarmOff() Implements Control.AutoAlarmOff

      SetAux(Aux_Auto_Alarm, False)

    End Sub

    ''' <summary>
    ''' Aux 413 gives LSB 29, so on is [7, 49, 29] and off is [7, 50, 29].
    ''' </summary>
    Public Sub MultiAlarmOn() Implements Control.MultiAlarmOn

      SetAux(Aux_MultiAlarm, True)

    End Sub

    Public Sub MultiAlarmOff() Implements Control.MultiAlarmOff

      SetAux(Aux_MultiAlarm, False)

    End Sub

    Public Sub DigitalZoomOn() Implements Control.DigitalZoomOn

    End Sub

    Public Sub DigitalZoomOff() Implements Control.DigitalZoomOff

    End Sub


    Public Sub AutoLowlightOn() Implements Control.AutoLowlightOn

      SetAux(Aux_Auto_Focus, False)

    End Sub

    Public Sub AutoLowlightOff() Implements Control.AutoLowlightOff

      SetAux(Aux_Auto_Focus, False)

    End Sub

    Public Sub AutoFlipOn() Implements Control.AutoFlipOn

    End Sub

    Public Sub AutoFlipOff() Implements Control.AutoFlipOff

    End Sub

    Public Sub PhotocellIROn() Implements Control.PhotocellIROn

    End Sub

    Public Sub PhotocellIROff() Implements Control.PhotocellIROff

    End Sub

    Public Sub CameraPowerOn() Implements Control.CameraPowerOn

    End Sub

    Public Sub CameraPowerOff() Implements Control.CameraPowerOff

    End Sub

    ''' <summary>
    ''' Aux 406 gives LSB 22 and MSB 48, so on is [7, 49, 22] and AutoIROff below sends [7, 50, 22].
    ''' </summary>
    Public Sub AutoIROn() Implements Control.AutoIROn

      SetAux(Aux_Auto_IR, True)

    End Sub

    Public Sub AutoIROff() Implements Control.AutoIROff

      SetAux(Aux_Auto_IR, False)

    End Sub

    ''' <summary>
    ''' Reads six values with payloads ['"', index, 0] for indexes 0 to 5, waiting for an 11-byte
    ''' reply after each. A reading is the first four hex characters of its reply. Temperatures are
    ''' value / 10 - 40, so "0258" (600) shows 20. Humidity is value / 10, so "01C2" (450) shows 45.
    ''' A reading that times out leaves its label unchanged, and the loop moves on to the next
    ''' index.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity

      Dim position As Byte

      ResponseLength = 11
      CommandResponse = True

      ' A Byte loop variable is enough for the index range 0 to 5, and Chr(position) places it
      ' directly in the payload as the second byte.
      For position = &H0 To &H5

        Data = """" & Chr(position) & Chr(0)

        Send(Data)

        ' Each WaitForResponse clears Response first, so every Select below sees only the reply to
        ' the index just sent.
        If WaitForResponse(Camset.DefaultWait) Then
          Select Case position

            Case &H0
              TemperatureTimers.CurrentTempLabel.Text = Val("&H" & Mid(Response, 1, 4)) / 10 - 40   'C
            Case &H1
              TemperatureTimers.MaxTempLabel.Text = Val("&H" & Mid(Response, 1, 4)) / 10 - 40      'C
            Case &H2
              TemperatureTimers.MinTempLabel.Text = Val("&H" & Mid(Response, 1, 4)) / 10 - 40      'C
            Case &H3
              TemperatureTimers.CurrentHumidityLabel.Text = Val("&H" & Mid(Response, 1, 4)) / 10   '%RH
            Case &H4
              TemperatureTimers.MaxHumidityLabel.Text = Val("&H" & Mid(Response, 1, 4)) / 10      '%RH
            Case &H5
              TemperatureTimers.MinHumidityLabel.Text = Val("&H" & Mid(Response, 1, 4)) / 10      '%RH
          End Select
        End If
      Next

      ' Cleared only after all six exchanges, so the replies that arrive between them are all
      ' collected as raw bytes.
      CommandResponse = False

    End Sub

    ''' <summary>
    ''' Reads seven duration counters, indexes 7 to 13, with the same ['"', index, 0] request and
    ''' 11-byte reply as GetTempHumidity. The first four hex characters hold a day count, which is
    ''' split into weeks with \ 7 and days with Mod 7; characters 5-6, 7-8 and 9-10 are hours,
    ''' minutes and seconds. For example, "0016" (22 days) shows "03" weeks and "01" day. The "0#"
    ''' format pads every field to two digits.
    ''' </summary>
    Public Sub GetTimers() Implements Control.GetTimers

      Dim position As Byte

      ResponseLength = 11
      CommandResponse = True

      ' Index 7 is since-built time, 8 on-tour, 9 panning, 10 tilting, 11 stationary, 12 wiping
      ' and 13 IR, as mapped by the cases below.
      For position = 7 To 13

        Data = """" & Chr(position) & Chr(0)

        Send(Data)

        If WaitForResponse(Camset.DefaultWait) Then
          Select Case position

            Case 7
              TemperatureTimers.SinceBuiltW.Text = Format((Val("&H" & Mid(Response, 1, 4)) \ 7), "0#")
              TemperatureTimers.SinceBuiltD.Text = Format((Val("&H" & Mid(Response, 1, 4)) Mod 7), "0#")
              TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
              TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
              TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
            Case 8
              TemperatureTimers.OnTourW.Text = Format((Val("&H" & Mid(Response, 1, 4)) \ 7), "0#")
              TemperatureTimers.OnTourD.Text = Format((Val("&H" & Mid(Response, 1, 4)) Mod 7), "0#")
              TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
              TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
              TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
            Case 9
              TemperatureTimers.PanningW.Text = Format((Val("&H" & Mid(Response, 1, 4)) \ 7), "0#")
              TemperatureTimers.PanningD.Text = Format((Val("&H" & Mid(Response, 1, 4)) Mod 7), "0#")
              TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
              TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
              TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
            Case 10
              TemperatureTimers.TiltingW.Text = Format((Val("&H" & Mid(Response, 1, 4)) \ 7), "0#")
              TemperatureTimers.TiltingD.Text = Format((Val("&H" & Mid(Response, 1, 4)) Mod 7), "0#")
              TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
              TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
              TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
            Case 11
              TemperatureTimers.StationaryW.Text = Format((Val("&H" & Mid(Response, 1, 4)) \ 7), "0#")
              TemperatureTimers.StationaryD.Text = Format((Val("&H" & Mid(Response, 1, 4)) Mod 7), "0#")
              TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
              TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
              TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
            Case 12
              TemperatureTimers.WipingW.Text = Format((Val("&H" & Mid(Response, 1, 4)) \ 7), "0#")
              TemperatureTimers.WipingD.Text = Format((Val("&H" & Mid(Response, 1, 4)) Mod 7), "0#")
              TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
              TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
              TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
            Case 13
              TemperatureTimers.IRW.Text = Format((Val("&H" & Mid(Response, 1, 4)) \ 7), "0#")
              TemperatureTimers.IRD.Text = Format((Val("&H" & Mid(Response, 1, 4)) Mod 7), "0#")
              TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
              TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
              TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
          End Select
        End If
      Next

      ' Cleared after all seven exchanges so that later bytes return to boot-text parsing.
      CommandResponse = False

    End Sub

    ''' <summary>
    ''' Sends the same '"' request with index 6, which neither reader queries, and does not wait for
    ''' a reply.
    ''' </summary>
    Public Sub ClearStatistics() Implements Control.ClearStatistics

      Data = """" & Chr(6) & Chr(0)
      Send(Data)

    End Sub

    Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber

    End Sub

    Public Sub GetSerialNumber() Implements Control.GetSerialNumber

    End Sub

    ''' <summary>
    ''' AlarmNo is 1-based: 1 maps to preset 35 and 8 to preset 42, the range of the eight alarm
    ''' positions SetupForm enables. A value of 0 would give 34, which is the highest ordinary
    ''' preset.
    ''' </summary>
    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
      LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
    End Sub

    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
    End Sub

    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
    End Sub

    ''' <summary>
    ''' Learns reserved preset 47, giving the payload [7, 4, 47].
    ''' </summary>
    Public Sub LearnWashPos() Implements Control.LearnWashPos
      LearnPreset(WASHWIPE_PRESET)
    End Sub

    ''' <summary>
    ''' Learns reserved preset 49, giving [7, 4, 49].
    ''' </summary>
    Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
      LearnPreset(AUTO_ALARM_GOTO_PRESET)
    End Sub

    ''' <summary>
    ''' Learns reserved preset 115, giving [7, 4, 115].
    ''' </summary>
    Public Sub FindEndStops() Implements Control.FindEndStops
      LearnPreset(FIND_END_STOPS)
    End Sub

    Public Sub ShowBootMessage() Implements Control.ShowBootMessage

    End Sub
    ''' <summary>
    ''' Sends [29, 1, RelayData], with the caller's byte passed through unchanged as the relay
    ''' settings.
    ''' </summary>
    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays

      Data = Chr(29) & Chr(1) & Chr(RelayData)
      Send(Data)

    End Sub

    Public Sub RecalibrateNow() Implements Control.RecalibrateNow

    End Sub

    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal

    End Sub

    ''' <summary>
    ''' Soft-limit corners are set by learning reserved presets 95 and 96 at the current position.
    ''' The non-dwell corners below use 97 and 98, although SetupForm leaves their buttons disabled.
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
    ''' The privacy functions down to PrivacyLoadfactoryDefaults are all learns of reserved presets
    ''' 99 to 113. For example, PrivacyMasksOn sends [7, 4, 110]. SetupForm disables the buttons for
    ''' all of them.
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
      LearnPreset(PRIVACY_PRESET_START)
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
    ''' Raw privacy command with the payload [28, Byte1, Byte2]; the PrivacyConfiguration methods
    ''' further down are built on it.
    ''' </summary>
    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
      Data = Chr(28) & Chr(Byte1) & Chr(Byte2)
      Send(Data)
    End Sub


    ''' <summary>
    ''' Places a caption on screen from the location and colour radios and sends [30, line, column,
    ''' colour, text]. Columns run 0 to 24: left is 0, right is 24 - length, and middle is CInt(12 -
    ''' length / 2). Lines are 0, 5 or 10. Colours run 0 (white) to 6 (blue). If no radio in a group
    ''' is checked, that value stays 0.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions

      Dim Column As Integer
      Dim Line As Integer
      Dim Colour As Integer
      Dim Ctr As Byte

      If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True Then
        Column = 0
      End If

      If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True Then
        ' CInt rounds half to even. For example, a 7-character caption gives 12 - 3.5 = 8.5, which
        ' rounds to column 8, the same column an 8-character caption gets.
        Column = CInt((24 / 2) - (Len(Caption) / 2))
      End If

      If SettingsCaptions.CaptionLocationTopRightRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then
        Column = 24 - Len(Caption)
      End If


      If SettingsCaptions.CaptionLocationTopLeftRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationTopMiddleRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationTopRightRadio.Checked = True Then
        Line = 0
      End If

      If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationCentreRightRadio.Checked = True Then
        Line = 5
      End If

      If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked = True _
      Or SettingsCaptions.CaptionLocationBottomRightRadio.Checked = True Then
        Line = 10
      End If

      If SettingsCaptions.CaptionColourWhiteRadio.Checked = True Then Colour = 0
      If SettingsCaptions.CaptionColourYellowRadio.Checked = True Then Colour = 1
      If SettingsCaptions.CaptionColourPurpleRadio.Checked = True Then Colour = 2
      If SettingsCaptions.CaptionColourRedRadio.Checked = True Then Colour = 3
      If SettingsCaptions.CaptionColourCyanRadio.Checked = True Then Colour = 4
      If SettingsCaptions.CaptionColourGreenRadio.Checked = True Then Colour = 5
      If SettingsCaptions.CaptionColourBlueRadio.Checked = True Then Colour = 6


      ' Pads the caption with spaces to 20 characters so that the payload has a fixed length.
      ' Captions of 20 characters or more skip this loop and are sent at full length.
      For Ctr = Len(Caption) + 1 To 20
        Caption &= " "
      Next

      Data = Chr(30) & Chr(Line) & Chr(Column) & Chr(Colour)

      ' Full caption for the Privacy 4 Camera will constitue;
      ' * Second byte to determine the Line
      ' * Third byte to determine the Column
      ' * Fourth byte to determine the Colour
      ' * Fifth through 24th byte; First through 20th Character of the Message text

      Data &= Caption
      ' CaptionType does not appear in the payload; only the radios and the text decide what is
      ' sent.
      Send(Data)

    End Sub



    Public Sub ToggleCaptions() Implements Control.ToggleCaptions

    End Sub

    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode

    End Sub


    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
    End Sub

    ''' <summary>
    ''' Aux 60 switches on-screen data, [7, 1, 60], and OnScreenDataOff sends [7, 2, 60].
    ''' </summary>
    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn

      SetAux(Aux_OSD, True)

    End Sub

    Public Sub OnScreenDataOff() Implements Control.OnScreenDataOff

      SetAux(Aux_OSD, False)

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
    ''' A tour number of 2 plays tour 2 through aux 7; any other value, including 0 or 3, plays tour
    ''' 1 through aux 8. Either way the payload is an aux on command, such as [7, 1, 8].
    ''' </summary>
    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour

      If TourNumber = 2 Then SetAux(Aux_Play_Preset_Tour_2, True) Else SetAux(Aux_Play_Preset_Tour_1, True)

    End Sub

    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
    End Sub

    ''' <summary>
    ''' Sends only aux 418 off: 418 And 127 = 34 with MSB 48, so the payload is [7, 50, 34]. None of
    ''' the three arguments affects it, and the MaxPresetNo parameter hides the class constant
    ''' inside this method.
    ''' </summary>
    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour


      SetAux(Aux_Learn_Preset_Tour, False)

    End Sub

    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
    End Sub

    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
    End Sub

    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
    End Sub

    ''' <summary>
    ''' A zero address asks for confirmation first, and Cancel leaves the function with its default
    ''' False. Addresses above 16383 are forced to 1. It then sends aux 246 on ([7, 17, 118]) and
    ''' aux 292 on ([7, 33, 36]) to the old address, and switches Camset.CurrentAddress to the new
    ''' value. Because Send reads that box, the final aux 1 on ([7, 1, 1]) goes to the new address.
    ''' Whenever the end is reached, the result is True.
    ''' </summary>
    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress

      Dim Block As MsgBoxResult

      If NewAddress = 0 Then
        Block = MsgBox("Setting an address of zero will cause the camera to use its PCB SERIAL number as its new address", MsgBoxStyle.OkCancel, "Info")

        If Block = MsgBoxResult.Cancel Then Exit Function

      End If

      ' 16383 is the largest value whose bits 0 to 13 survive Send's 7-bit split, so anything
      ' higher is reset to 1, both in the value used and in the settings box.
      If NewAddress > 16383 Then
        NewAddress = 1
        MicSettings.NewAddress.Text = 1
        MsgBox("Address value too high, setting to 1", MsgBoxStyle.OkOnly, "Info")
      End If

      SetAux(Aux_Address_1, True)
      ' The 100 ms pauses separate the three frames of the sequence. The address box changes only
      ' after the second pause, so the order of these lines decides which frames use the old
      ' address.
      Camset.Delay(100)
      SetAux(Aux_Address_2, True)
      Camset.Delay(100)
      Camset.CurrentAddress.Text = NewAddress
      SetAux(1, True)

      Return True

    End Function
    Public Sub ResetMic() Implements Control.ResetMic

    End Sub
    Public Sub LoadFactoryDefaults() Implements Control.LoadFactoryDefaults
    End Sub

    Public Sub SetMicComms(ByVal BaudRate As String, ByVal Protocol As String) Implements Control.SetMicComms
    End Sub
    Public Sub DownloadEEPROM(ByVal Filename As String) Implements Control.DownloadEEPROM
    End Sub

    Public Sub UploadEEPROM(ByVal Filename As String) Implements Control.UploadEEPROM
    End Sub

    ''' <summary>
    ''' Each thermal method sends a four-byte payload through ThermalCommand, [&amp;H23, b1, b2,
    ''' b3]. Here b1 = &amp;H79, and b3 = 0 opens the shutter while 1 (below) closes it.
    ''' </summary>
    Public Sub ThermalOpenShutter() Implements Control.ThermalOpenShutter
      ThermalCommand(&H79, &H0, &H0)
    End Sub
    Public Sub ThermalCloseShutter() Implements Control.ThermalCloseShutter
      ThermalCommand(&H79, &H0, &H1)
    End Sub
    ''' <summary>
    ''' Gain mode uses b1 = &amp;HA with b3 = 0 for auto, 1 for low and 2 for high.
    ''' </summary>
    Public Sub ThermalAutoGain() Implements Control.ThermalAutoGain
      ThermalCommand(&HA, &H0, &H0)
    End Sub
    Public Sub ThermalLowGain() Implements Control.ThermalLowGain
      ThermalCommand(&HA, &H0, &H1)
    End Sub
    Public Sub ThermalHighGain() Implements Control.ThermalHighGain
      ThermalCommand(&HA, &H0, &H2)
    End Sub
    ''' <summary>
    ''' The first byte comes from Aux_Set_Tour_1_to_5, which is 17, so the payloads are [&amp;H23,
    ''' 17, 0, 3] for on and [&amp;H23, 17, 0, 0] for off.
    ''' </summary>
    Public Sub ThermalImageFlipOn() Implements Control.ThermalImageFlipOn
      ThermalCommand(Aux_Set_Tour_1_to_5, &H0, &H3)
    End Sub
    Public Sub ThermalImageFlipOff() Implements Control.ThermalImageFlipOff
      ThermalCommand(Aux_Set_Tour_1_to_5, &H0, &H0)
    End Sub
    ''' <summary>
    ''' Flat-field correction mode uses b1 = &amp;HB, with 1 for auto and 0 for manual.
    ''' </summary>
    Public Sub ThermalFFCModeAuto() Implements Control.ThermalFFCModeAuto
      ThermalCommand(&HB, &H0, &H1)
    End Sub
    Public Sub ThermalFFCModeManual() Implements Control.ThermalFFCModeManual
      ThermalCommand(&HB, &H0, &H0)
    End Sub
    ''' <summary>
    ''' The AGC mode methods share b1 = &amp;H13 and differ only in b3: 0 histogram, 1 once-bright,
    ''' 2 auto-bright, 3 manual, 5 linear and 6 logarithmic.
    ''' </summary>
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
    ''' <summary>
    ''' The palette methods share b1 = &amp;H10 and choose the palette by b3, from 0 for white-hot
    ''' to &amp;HA for ice-fire, with no value repeated.
    ''' </summary>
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
    ''' <summary>
    ''' Contrast goes straight into the last byte, so it must be between 0 and 255; any other value
    ''' makes the implicit conversion to Byte throw an OverflowException before anything is sent.
    ''' </summary>
    Public Sub ThermalSetContrast(ByVal Contrast As Integer) Implements Control.ThermalSetContrast
      ThermalCommand(&H14, &H0, Contrast)
    End Sub
    ''' <summary>
    ''' Splits a 16-bit value into high and low bytes. For example, 1000 gives 1000 \ 256 = 3 and
    ''' 1000 Mod 256 = 232. Values outside 0 to 65535 overflow one of the Byte parameters.
    ''' </summary>
    Public Sub ThermalSetBrightness(ByVal Brightness As Integer) Implements Control.ThermalSetBrightness
      ThermalCommand(&H15, Brightness \ 256, Brightness Mod 256)
    End Sub

    ''' <summary>
    ''' Triggers one flat-field correction with [&amp;H23, &amp;HC, 0, 0].
    ''' </summary>
    Public Sub ThermalPerformFFC() Implements Control.ThermalPerformFFC
      ThermalCommand(&HC, &H0, &H0)
    End Sub

    ''' <summary>
    ''' Uses the same high/low split as brightness; for example, a period of 300 gives bytes 1 and
    ''' 44.
    ''' </summary>
    Public Sub ThermalSetFFCPeriod(ByVal FFCPeriod As Integer) Implements Control.ThermalSetFFCPeriod
      ThermalCommand(&HD, FFCPeriod \ 256, FFCPeriod Mod 256)
    End Sub

    ''' <summary>
    ''' Common builder for the thermal settings. It prefixes &amp;H23 to the three bytes, so every
    ''' thermal payload is four bytes long before Send adds its header and checksum.
    ''' </summary>
    Public Sub ThermalCommand(ByVal CommandByte1 As Byte, ByVal CommandByte2 As Byte, ByVal CommandByte3 As Byte)
      Data = Chr(&H23) & Chr(CommandByte1) & Chr(CommandByte2) & Chr(CommandByte3)
      Send(Data)
    End Sub

    ''' <summary>
    ''' Turns typed hex such as "07 05 01" into the payload [7, 5, 1] and sends it, with Send adding
    ''' the length, address and checksum. Each byte must be exactly two characters from 0-9 or
    ''' uppercase A-F, followed by one separator of any other character. Lowercase digits, single
    ''' digits, doubled or trailing separators and empty input all produce the format message, and
    ''' nothing is sent.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand

      Dim pos As Integer
      Dim HexStr As String = Nothing

      Data = Nothing

      For pos = 1 To Len(Command)
        If IsNumeric(Mid(Command, pos, 1)) Or Mid(Command, pos, 1) Like "[A-F]" Then
          HexStr &= Mid(Command, pos, 1)
        Else
          ' A separator closes the current pair. A length other than 2, including 0 when two
          ' separators appear in a row, aborts the whole command, and any bytes already converted
          ' are dropped.
          If Len(HexStr) <> 2 Then
            MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
            Exit Sub
          End If
          Data &= Chr(Val("&H" & HexStr))
          HexStr = Nothing
        End If

      Next

      ' The last pair has no separator after it, so it is checked and converted after the loop.
      If Len(HexStr) <> 2 Then
        MsgBox("Incorrectly Formated Command", MsgBoxStyle.OkOnly, "Info")
        Exit Sub
      End If

      Data &= Chr(Val("&H" & HexStr))
      HexStr = Nothing

      Send(Data)

    End Sub

    Public Sub SetupForm() Implements Control.SetupForm

      ' This routine should set up the form for the specific MIC

      Camset.EnableListChanges = False

      ' Setup the default Comms port type
      Camset.SetupCommPort(9600, IO.Ports.Parity.None, 8, 1)


      ' Enable / Disable buttons as required

      Camset.ConfigureMicCommsButton.Enabled = True

      ' Soft-stop controls are enabled, while the non-dwell zone controls are disabled even though
      ' the NDZ methods above exist. Only Camset.EnableListChanges is held False during this
      ' method; the other settings simply set Enabled, Visible or Text on controls owned by other
      ' forms.
      SettingsControl.SSBottomRightButton.Enabled = True
      SettingsControl.SSTopLeftButton.Enabled = True
      SettingsControl.ClearSoftStopsButton.Enabled = True
      SettingsControl.ClearNonDwellButton.Enabled = False
      SettingsControl.NDZBottomRightButton.Enabled = False
      SettingsControl.NDZTopLeftButton.Enabled = False

      ' Controls for presets and preset tours are enabled. Pattern recording and pattern tour
      ' entry are disabled, matching StartRecordPattern and the related methods, which send
      ' nothing.
      PresetsTours.StartTourButton.Enabled = True
      PresetsTours.PresetTourNumberText.Enabled = False
      PresetsTours.TourMethod2DwellText.Enabled = False
      PresetsTours.TourMethod2SpeedText.Enabled = False
      PresetsTours.TourMethod2PresetText.Enabled = False
      PresetsTours.StopRecordingTourButton.Enabled = False
      PresetsTours.AddTourPointButton.Enabled = False
      PresetsTours.StartRecordingTourButton.Enabled = False
      PresetsTours.SetTourButton.Enabled = True
      PresetsTours.TourMethod1DwellText.Enabled = False
      PresetsTours.TourMethod1PresetText.Enabled = False
      PresetsTours.LearnAllPresetsButton.Enabled = True
      PresetsTours.PresetNumberButton.Enabled = True
      PresetsTours.GotoPresetButton.Enabled = True
      PresetsTours.LearnPresetButton.Enabled = True
      PresetsTours.PresetNumberText.Enabled = True

      ' The baud rate list in the settings form stays usable, while the protocol list below is
      ' disabled.
      MicSettings.MicBaudRateList.Enabled = True

      ' The wiring choices are disabled, but ManualControl still reads TwoWire.Checked, so
      ' whatever state that box already holds decides whether each motion command waits for a
      ' reply.
      CamsetSettings.TwoWire.Enabled = False
      CamsetSettings.HalfDuplex.Enabled = False
      CamsetSettings.FourWire.Enabled = False

      ' The menu button is off because DisplayMenu sends nothing. All PTZ, focus, iris and aux
      ' check boxes that the wrappers above read are enabled.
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

      ' Boot message display, self diagnosis and reset are disabled; only the universal reset menu
      ' item stays on.
      Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True

      Camset.ShowBootMessageToolStripMenuItem.Enabled = False
      Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False
      Camset.ResetMICToolStripMenuItem.Enabled = False

      ' The address boxes stay editable because ChangeAddress and Send read them directly. The
      ' site fields are hidden, since ChangeSite sends nothing.
      MicSettings.NewAddress.Enabled = True
      Camset.CurrentAddress.Enabled = True
      Camset.SiteText.Visible = False
      Camset.SiteLabel.Visible = False
      Camset.CamsetBaudRateList.Enabled = True

      ' Only 2400 and 9600 are offered, and 9600 is preselected to match the port settings applied
      ' at the start of this method. This selection happens while EnableListChanges is False.
      Camset.CamsetBaudRateList.Items.Clear()
      Camset.CamsetBaudRateList.Items.Add("2400")
      Camset.CamsetBaudRateList.Items.Add("9600")
      Camset.CamsetBaudRateList.SelectedItem = "9600"

      PresetsTours.PlayTourButton.Enabled = False
      PresetsTours.PatternTourNumberText.Enabled = False
      MicSettings.MicProtocolList.Enabled = False
      AuxQuickStart.AuxValueText.Enabled = True
      AuxQuickStart.AuxOnButton.Enabled = True
      AuxQuickStart.AuxOffButton.Enabled = True

      ' Lens recalibration controls are disabled; SetLensRecal and RecalibrateNow send nothing.
      SettingsCamera.ApplyLensRecalButton.Enabled = False
      SettingsCamera.LensRecalPeriodText.Enabled = False
      SettingsCamera.LensRecalInactivityText.Enabled = False
      SettingsCamera.RecalibrateNowButton.Enabled = False

      ' The reverse and flip radios are enabled and captioned "On" for the aux 409, 410 and 411
      ' commands. The auto-lowlight, digital-zoom, auto-flip, photocell and camera-power radios
      ' are disabled.
      SettingsControl.PanReverseOffRadio.Enabled = True
      SettingsControl.PanReverseOnRadio.Enabled = True
      SettingsControl.PanReverseOnRadio.Text = "On"
      SettingsControl.PanReverseOffRadio.Visible = True
      SettingsControl.TiltReverseOffRadio.Enabled = True
      SettingsControl.TiltReverseOffRadio.Visible = True
      SettingsControl.TiltReverseOnRadio.Enabled = True
      SettingsControl.TiltReverseOnRadio.Text = "On"
      SettingsIRLowlight.AutoLowlightOffRadio.Enabled = False
      SettingsIRLowlight.AutoLowlightOnRadio.Enabled = False
      SettingsControl.ImageFlipOffRadio.Enabled = True
      SettingsControl.ImageFlipOnRadio.Enabled = True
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

      SettingsIRLowlight.PhotocellIROffRadio.Enabled = False
      SettingsIRLowlight.PhotocellIROnRadio.Enabled = False

      SettingsIRLowlight.AutoIROffRadio.Enabled = True
      SettingsIRLowlight.AutoIROnRadio.Enabled = True

      SettingsCamera.CameraPowerOffRadio.Enabled = False
      SettingsCamera.CameraPowerOnRadio.Enabled = False

      SettingsIRLowlight.MaxGainList.Enabled = False
      SettingsIRLowlight.MinShutterList.Enabled = False

      DefaultLoader.LoadFactoryDefaults.Enabled = False

      ' End-stop search, alarm position and wash position learning are enabled; each maps to one
      ' reserved-preset learn above.
      SettingsControl.FindEndStopsButton.Enabled = True

      SettingsAlarm.LearnAlarmPosButton.Enabled = True
      SettingsControl.LearnWashPosButton.Enabled = True

      ' Alarm positions 1 to 8 are enabled and 9 to 12 disabled. Through LearnMultiAlarmPos this
      ' keeps the learned presets within 35 to 42.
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

      ' All relay and re-arm options are enabled, and SetAlarmRelays sends the resulting byte
      ' unchanged.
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

      ' Auto-home to preset and to tour are enabled, as is the home time. Pattern homing is
      ' disabled because SetAutoHomePattern sends nothing.
      SettingsControl.AutoHomeOffRadio.Enabled = True
      SettingsControl.HomeToTourRadio.Enabled = True
      SettingsControl.HomeToPatternRadio.Enabled = False
      SettingsControl.HomeToPresetRadio.Enabled = True
      SettingsControl.SetHomeTimeButton.Enabled = True
      SettingsControl.HomeSecondsText.Enabled = True
      SettingsControl.HomeMinutesText.Enabled = True

      ' Default loader file and settings buttons are enabled; only LoadFactoryDefaults, which
      ' sends nothing here, is disabled.
      DefaultLoader.GetMicSettings.Enabled = True
      DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True
      DefaultLoader.LoadDefaultsFromFileButton.Enabled = True
      DefaultLoader.SaveDefaultsButton.Enabled = True
      DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True
      SettingsControl.LearnHomePositionButton.Enabled = True

      SettingsIRLowlight.IRIlluminationOnRadio.Enabled = False
      SettingsIRLowlight.IRIlluminationOffRadio.Enabled = False

      ' Every motor-test control that PotTest and SetPotTestControl rely on is enabled, including
      ' both control-card radios that choose the supply scaling.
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

      ' Automatic test mode is preselected for the rotation analyser, while both modes stay
      ' selectable.
      RotationAnalyser.TestModeAutoRadio.Checked() = True
      RotationAnalyser.TestModeAutoRadio.Enabled = True
      RotationAnalyser.TestModeManualRadio.Enabled = True
      RotationAnalyser.RotationAnalyserStart.Enabled = True
      RotationAnalyser.RotationAnalyserStop.Enabled = True

      ' Preset, sector and toggle caption features are disabled. The default caption button and
      ' the colour and location radios that SetCaptions reads are enabled.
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

      ' All privacy calibration, mask and direct-command controls are disabled, so none of the
      ' privacy learns or PrivacyCommand frames above can be reached from these forms.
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

      ' Communication test controls are disabled; the test methods send nothing.
      CommsTesting.CancelCommsTestButton.Enabled = False
      CommsTesting.CommsTestResults2Text.Enabled = False
      CommsTesting.DetectAllMicsButton.Enabled = False
      CommsTesting.CommsTestResultsText.Enabled = False
      CommsTesting.CommsTestButton.Enabled = False
      CommsTesting.AlarmCommsTestRadio.Enabled = False
      CommsTesting.CamCommsTestRadio.Enabled = False
      CommsTesting.MicCommsTestRadio.Enabled = False
      CommsTesting.CommsTestRepsText.Enabled = False

      ' Data monitor options are enabled; the monitor is fed by the Communications.Receive call at
      ' the top of ReceiveData.
      DataMonitor.TimeStampCheck.Enabled = True
      DataMonitor.DisplayASCIICheck.Enabled = True
      DataMonitor.CommsTimeCheck.Enabled = True
      DataMonitor.ClearCommsButton.Enabled = True
      DataMonitor.SaveCommsButton.Enabled = True
      DataMonitor.LogCommsCheck.Enabled = True
      DataMonitor.LineBreakAfterCharacterText.Enabled = True
      DataMonitor.LineBreakBeforeCharacterText.Enabled = True

      ' Direct command entry is enabled for SendDirectCommand, along with the statistics clear
      ' button for ClearStatistics.
      DirectCommand.SendDirectCommandButton.Enabled = True
      DirectCommand.DirectCommandtext.Enabled = True
      TemperatureTimers.ClearStatsButton.Enabled = True

      ' Serial number and EEPROM copy controls are disabled, matching methods that send nothing.
      SettingsSerialNumber.ReadSerialNoButton.Enabled = False
      SettingsSerialNumber.ApplySerialNoButton.Enabled = False
      SettingsSerialNumber.SerialNoText.Enabled = False

      EEPROMCopier.UploadEEPROMButton.Enabled = False
      EEPROMCopier.DownloadEEPROMButton.Enabled = False

      ' Every week, day, hour, minute and second field that GetTimers fills is enabled, along with
      ' the temperature and humidity labels and both read buttons.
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

      ' Aux remapping and brushed-motor parameter controls are disabled; ReMapAux and
      ' BrushedMotorParameter send nothing.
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

      ' Every thermal control is enabled, each one matching a ThermalCommand wrapper above.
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

      ' The preset-set table controls are all disabled; the methods behind them send nothing or
      ' return Nothing.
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

      ' List change handling is turned back on only after every list in this method has been set
      ' up.
      Camset.EnableListChanges = True

    End Sub

    Public Sub GetMicStatus() Implements Control.GetMicStatus
    End Sub

    ''' <summary>
    ''' Sends aux 9 on, [7, 1, 9]. SetAutoHomeTour sends the same frame, and AutoHomeOff sends [7,
    ''' 2, 9].
    ''' </summary>
    Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
      SetAux(Aux_Home_To_Preset, True)
    End Sub
    Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
      SetAux(Aux_Home_To_Preset, True)
    End Sub
    Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
    End Sub
    Public Sub AutoHomeOff() Implements Control.AutoHomeOff
      SetAux(Aux_Home_To_Preset, False)
    End Sub
    ''' <summary>
    ''' The home time is sent in units of ten seconds as ["$", tens, 0]. For example, 95 seconds
    ''' shows the rounding message and sends 9. Anything under 10 seconds sends nothing and shows no
    ''' message.
    ''' </summary>
    Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime

      If (Seconds \ 10) > 0 Then

        If Seconds Mod 10 > 0 Then
          MsgBox("Home time must be in multiples of 10 seconds, your input will be rounded down", MsgBoxStyle.OkOnly, "Error")
        End If

        Data = "$" & Chr(Seconds \ 10) & Chr(0)
        Send(Data)

      End If

    End Sub

    Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
    End Sub

    Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
    End Sub

    Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand

      Dim Result As String = Nothing
      Return Result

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

    Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright

      ' Val("&H50") gives 80, so Upright sends [28, 80, 1] and then [28, 8, 7]. The other
      ' configuration methods change only the two second bytes.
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

    ''' <summary>
    ''' Passes any aux number straight to SetAux. Numbers from 128 to 1023 use its high-bit
    ''' encoding, and bits above 9 are dropped, so 1024 sends the same frame as aux 0.
    ''' </summary>
    Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand

      SetAux(Aux, AuxState)

    End Sub

    Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
    End Sub

    Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
    End Sub

  End Class
End Module
