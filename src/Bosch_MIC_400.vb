''' <summary>
''' Drives a pan/tilt camera unit over a serial link by building short binary command strings, which
''' Send frames with a length byte, a two-byte address taken from Camset.CurrentAddress and a 7-bit
''' checksum. Movement calls set direction and speed flags and then call ManualControl, which packs
''' every flag into three control bytes, so motion state carries over between calls until StopMic
''' clears it. Auxiliary switches go through SetAux, and many special settings are sent as
''' learn-preset messages with reserved numbers. Queries set CommandResponse and ResponseLength,
''' send, then poll WaitForResponse while ReceiveData, fed one byte at a time, fills Response; with
''' CommandResponse off, ReceiveData collects boot text and can take a new address from it.
''' SetupForm enables and disables the shared form controls to match this class, and several methods
''' read their settings straight from those forms.
''' </summary>
Module Bosch_MIC_400_Module
'A duplex serial protocol specifically written for the Bosch MIC 400.

Public Class Bosch_MIC_400
    Implements Control
    ''' <summary>
    ''' Shared build buffer: every command builder overwrites it from scratch before calling Send.
    ''' Send's own parameter of the same name hides this field, so the header and checksum that Send
    ''' adds never land here. All builders reuse it, so one builder must finish with it before
    ''' another starts.
    ''' </summary>
    Private Data As String                                      'Holds serial data Going to/Cominf from MIC
    ''' <summary>
    ''' Read only while FocusOn is True. True sets bit 0 of control byte 2 in ManualControl, and
    ''' False sets &amp;H40 in control byte 3, so the two focus directions travel in different
    ''' bytes.
    ''' </summary>
    Private FocusFarBit As Boolean                              'Indicates if Focus Farther is selected
    ''' <summary>
    ''' ZoomIn and ZoomOut set this and only StopMic clears it, so the zoom bit is resent with every
    ''' later ManualControl message, including pan and tilt ones.
    ''' </summary>
    Private ZoomOn As Boolean                                   'Indication that manaul Zoom is active
    Private ZoomOutBit As Boolean                               'Indicates if zoom out is selected
    ''' <summary>
    ''' Set by Up and Down and cleared only by StopMic. While True, ManualControl adds the scaled
    ''' tilt speed to byte 1 and a direction bit to byte 3.
    ''' </summary>
    Private TiltOn As Boolean                                   'Current Tilt status
    Private TiltDown As Boolean                                 'Indicates if tilt down selected
    ''' <summary>
    ''' Set by Left and Right and cleared only by StopMic. While True, ManualControl puts the scaled
    ''' pan speed times 8 into byte 2 and a direction bit into byte 3.
    ''' </summary>
    Private PanOn As Boolean                                    'Current Pan Status
    Private PanRight As Boolean                                 'Indicates if Pan right selected
    Private CloseIris As Boolean                                'Indicates if Iris close selected
    ''' <summary>
    ''' Starts True so the first ManualControl message carries no iris bits. IrisOpen and IrisClose
    ''' clear it for one message, and the StopMic they call afterwards sets it back.
    ''' </summary>
    Private StopIris As Boolean = True                          'Indicates if iris is being stopped
    Private FocusOn As Boolean                                  'Indicates if Manual Focus selected
    ''' <summary>
    ''' Filled byte by byte by ReceiveData. In reply mode it holds the raw reply that PotTest,
    ''' GetTempHumidity and GetTimers slice with Mid; otherwise it gathers printable boot text.
    ''' WaitForResponse empties it at the start of each wait.
    ''' </summary>
    Private Response As String                                  'Holds response from MIC
    ''' <summary>
    ''' Compared with the current byte to spot the pair of byte 10 followed by byte 13 that starts a
    ''' boot message.
    ''' </summary>
    Private PreviousByte As Byte                                'Holds last byte received
    Private MessageType As Byte                                 'Indicates type of message being received
    ''' <summary>
    ''' Reset to 0 when a boot header is seen and incremented for each byte received in boot mode,
    ''' printable or not.
    ''' </summary>
    Private ReceiveCount As Integer                             'Indicates number of bytes received in current message
    ''' <summary>
    ''' Reply length in characters: ReceiveData marks the reply complete once Response reaches this
    ''' length. PotTest sets it to 37 and the temperature and timer queries set it to 11, through
    ''' the values of Aux_Auto_Pan and Aux_BW.
    ''' </summary>
    Private ResponseLength As Integer                           'Length of expected response
    ''' <summary>
    ''' Set True by ReceiveData when a full reply is in. WaitForResponse clears it before waiting
    ''' and returns its final value.
    ''' </summary>
    Private ResponseSaved As Boolean                            'Indicates when a response is required from the matrix
    ''' <summary>
    ''' Chooses what the next PotTest call does: 0 polls the readings, 1 to 9 run one movement or
    ''' preset step and then set it back to 0.
    ''' </summary>
    Private PotTestControl As Integer                           'Procedure number for potentiometer testing
    ''' <summary>
    ''' While True, ReceiveData treats every byte as reply data and skips boot parsing. Each query
    ''' sets it before sending and clears it once done.
    ''' </summary>
    Private CommandResponse As Boolean                          'Currently waiting for response from MIC
    Private CommsDirection As Byte                              'Indicates direction of Camset-> MIC Data flow
    Private StartCommsSelection As Integer                      'Start Camset Index when testing comms
    Private TestCancelled As Boolean                            'Abort Comms Test request
    Private XPos As Integer                                     'Number of close Pots to the Right hand limit
    ''' <summary>
    ''' Value returned by MaxPreset. Every reserved preset number below is higher, so ordinary
    ''' presets 1 to 34 never collide with them.
    ''' </summary>
    Const MaxPresetNo As Integer = 34                           'Highest preset number
    Const MessageTypeNothing As Integer = 0                     'Message Types - none
    Const MessageTypeBoot As Integer = 1                        '                - Boot
    Const MessageTypeReply As Integer = 2                       '                - reply to query
    ''' <summary>
    ''' Upper clamp in ScaleSpeed. Speeds of 1 to 15 fit the low four bits of control byte 1 and,
    ''' multiplied by 8, bits 3 to 6 of control byte 2.
    ''' </summary>
    Const MaxSpeed As Integer = 15                              'Duplex protocol speed Limit
    ''' <summary>
    ''' Reserved preset numbers passed to LearnPreset by the setter methods below, so each of these
    ''' actions goes out as a learn-preset message with that number. MULTI_ALARM_PRESET is the base
    ''' for LearnMultiAlarmPos, which uses 35 upwards.
    ''' </summary>
    Const WASHWIPE_PRESET As Integer = 47                       'Preset Position alarm values
    Const HOME_POSITION As Integer = 48                         '
    Const AUTO_ALARM_GOTO_PRESET As Integer = 49                '
    Const MULTI_ALARM_PRESET As Integer = 35                    '
    Const FIND_END_STOPS As Integer = 115                       '
    ''' <summary>
    ''' Soft-stop and non-dwell corners take 95 to 98, each learned at whatever position the unit is
    ''' in when the setter runs.
    ''' </summary>
    Const SOFTLIMIT_TOP_LEFT_PRESET As Integer = 95             'Softlimit Values
    Const SOFTLIMIT_BOTTOM_RIGHT_PRESET As Integer = 96         '
    Const NONDWELL_TOP_LEFT_PRESET As Integer = 97              '
    Const NONDWELL_BOTTOM_RIGHT_PRESET As Integer = 98          '
    ''' <summary>
    ''' The privacy command numbers share 99 to 113: PRIVACY_SET_CURSOR equals PRIVACY_PRESET_START
    ''' and PRIVACY_SET_WHOLE equals PRIVACY_PRESET_END. All are below 128, so LearnPreset sends
    ''' each in a single number byte.
    ''' </summary>
    Const PRIVACY_PRESET_START As Integer = 99                  'Privacy Presets
    Const PRIVACY_PRESET_END As Integer = 113                   '
    Const PRIVACY_SET_WHOLE As Integer = 113                    '
    Const PRIVACY_CLEAR_WHOLE As Integer = 112                  '
    Const PRIVACY_UNCOVER_ALL As Integer = 111                  '
    Const PRIVACY_REPLACE_ALL As Integer = 110                  '
    Const PRIVACY_SHOW_STYLE As Integer = 109                   'Privacy Mask PTZ Commands
    Const PRIVACY_HIDE_STYLE As Integer = 108                   '
    Const PRIVACY_SET_STYLE As Integer = 107                    '
    Const PRIVACY_SET_CENTRAL As Integer = 106                  '
    Const PRIVACY_CLEAR_CENTRAL As Integer = 105                '
    Const PRIVACY_SHOW_CURSOR As Integer = 104                  '
    Const PRIVACY_HIDE_CURSOR As Integer = 103                  '
    Const PRIVACY_SAVE_PARAMETER As Integer = 102               '
    Const PRIVACY_LOAD_PARAMETER As Integer = 101               '
    Const PRIVACY_INIT_PARAMETER As Integer = 100               '
    Const PRIVACY_SET_CURSOR As Integer = 99                    '
    ''' <summary>
    ''' Aux numbers for SetAux. Values under 128 go out in one byte, while Aux_Fast_Address_1 (246)
    ''' and Aux_Fast_Address_2 (292) need SetAux's two-byte split. Aux_Backlight, Aux_BW and
    ''' Aux_Auto_Pan are also used elsewhere as the plain numbers 10, 11 and 37.
    ''' </summary>
    Const Aux_Manual_Focus As Integer = 1                       'Auxilary Commands
    Const Aux_Digital_Zoom As Integer = 80                      '
    Const Aux_Manual_Iris = 3
    Const Aux_Lowlight = 4
    Const Aux_Wipe = 5
    Const Aux_Wash = 6
    Const Aux_PTZ_Scale = 7
    Const Aux_IR = 8
    Const Aux_Cam_Power = 9
    Const Aux_Backlight = 10
    Const Aux_BW = 11
    Const Aux_OSD = 60
    Const Aux_Address_1 = 14
    Const Aux_Pan_Reverse = 15
    Const Aux_Auto_Alarm = 16
    Const Aux_Set_Tour_1_to_5 = 17
    Const Aux_Address_2 = 21
    Const Aux_AutoHome = 22
    Const Aux_Auto_IR = 24
    Const Aux_WashWipe = 25
    Const Aux_MultiAlarm = 26
    Const Aux_Home_To_Preset = 27
    Const Aux_Image_Flip = 31
    Const Aux_Tilt_Reverse = 32
    Const Aux_Photocell_IR = 36
    Const Aux_Auto_Pan = 37
    Const Aux_IR_Illumination = 42
    Const Aux_Fast_Address_1 = 246
    Const Aux_Fast_Address_2 = 292
    ''' <summary>
    ''' Stored as the caller's value and scaled to 1 to 15 only when ManualControl builds a message.
    ''' Both keep their last value after StopMic, but while the matching on flag is False they are
    ''' not sent.
    ''' </summary>
    Private PanSpeed As Integer                                 'Current Pan Speed
    Private TiltSpeed As Integer                                'Current tilt Speed

    ''' <summary>
    ''' Apart from this assignment every field keeps its default, so a new instance starts with
    ''' StopIris True and all movement flags False.
    ''' </summary>
    Public Sub New()
        CommsDirection = 2                                      'Enable messages from both Mic And Camset
    End Sub

    ''' <summary>
    ''' The body assigns no result, so callers receive Nothing.
    ''' </summary>
    Public Function GetPosition() As MICPosition Implements Control.GetPosition
    End Function

    Public Sub GoToPosition(ByVal NewPosition As MICPosition) Implements Control.GoToPosition
    End Sub

    ''' <summary>
    ''' The home position is stored as reserved preset 48 through the normal learn-preset message,
    ''' 7, 4, 48.
    ''' </summary>
    Public Sub LearnHomePosition() Implements Control.LearnHomePosition
        LearnPreset(HOME_POSITION)
    End Sub

    ''' <summary>
    ''' Meant to be called repeatedly, one step per call, with the step chosen beforehand through
    ''' SetPotTestControl. Step 0 queries the unit, updates the motor test labels and the running
    ''' statistics kept on Camset, and logs and plots the reading. Steps 1 to 9 run one movement or
    ''' preset action and set PotTestControl back to 0, so the next call polls again. Every call
    ''' ends with a 50 ms pause.
    ''' </summary>
    Public Sub PotTest() Implements Control.PotTest
        'Obtains Mic Settings and Displays Them on the Motor Test Form
        ResponseLength = Aux_Auto_Pan                           'Set Length of message to be returned by the MIC
        ' ResponseLength, set just above to 37, applies even to the movement steps. The reply
        ' fields read below end at character 36.
        Select Case PotTestControl                              'Determine Action to Take - Two Options, Send Status Command,Move the MIC
            Case 0                                              'Do This to Send A Get All Settings Command
                ' The query is the character '!' followed by two zero bytes. For address 1, Send
                ' frames it as 134, 0, 0, 33, 0, 0 with checksum 167 And 127 = 39.
                Data = "!" & Chr(0) & Chr(0)                    'Set up the Command to send
                ' Must be set before Send, because ReceiveData collects reply bytes only while
                ' this is True. A reply byte that arrived earlier would go to the boot parser
                ' instead.
                CommandResponse = True                          'Indicate that a response from the MIC is required
                Send(Data)                                      'Send the command
                ' WaitForResponse clears Response and ResponseSaved on entry, then loops on
                ' DoEvents until ReceiveData holds 37 characters or 500 ms pass.
                If WaitForResponse(500) = True Then             'Wait Up to 500ms for the response
                    ' Each field is four ASCII hex characters at a fixed offset: pan speed at 5-8,
                    ' pan PWM at 9-12, pan position at 13-16, tilt speed at 21-24, tilt PWM at
                    ' 25-28, tilt position at 29-32 and supply level at 33-36. For example, "01F4"
                    ' reads as 500.
                    Dim PanPosition As Integer = Val("&H" & Mid(Response, 13, 4))
                    Dim PanPWM As Integer = Val("&H" & Mid(Response, 9, 4))
                    ' These locals shadow the PanSpeed and TiltSpeed fields, so displaying the
                    ' measured speeds leaves the manual-control speeds untouched.
                    Dim PanSpeed As Integer = Val("&H" & Mid(Response, 5, 4))
                    Dim TiltPosition As Integer = Val("&H" & Mid(Response, 29, 4))
                    Dim TiltPWM As Integer = Val("&H" & Mid(Response, 25, 4))
                    Dim TiltSpeed As Integer = Val("&H" & Mid(Response, 21, 4))
                    Dim PSULevel As Integer = Val("&H" & Mid(Response, 33, 4))
                    Dim PSUVoltage As Single                                        'Convert PSU Level into Voltage
                    ' The factor depends on the control card radio: a level of 250 gives 250 * 2 /
                    ' 100 = 5.00 V on the 6E card and 250 * 0.04981 = 12.45 V otherwise.
                    If MotorTestSettings.MotorTest6EControlCardRadio.Checked Then   'Determine PSU calculation from Control Card Type
                        PSUVoltage = PSULevel * 2 / 100                             '6E Card - Divide by 2 and convert to volts
                    Else
                        PSUVoltage = PSULevel * 0.04981                             '6 Card is only Scaled by 0.04981
                    End If
                    ' Minimum and maximum live on Camset so they persist between calls. This code
                    ' only ever widens them, one reading at a time.
                    If PanPWM < Camset.MinPanPWM Then Camset.MinPanPWM = PanPWM         'Update Min Value
                    If PanPWM > Camset.MaxPanPWM Then Camset.MaxPanPWM = PanPWM         'Update Max Value
                    If TiltPWM < Camset.MinTiltPWM Then Camset.MinTiltPWM = TiltPWM     'Update Min Value
                    If TiltPWM > Camset.MaxTiltPWM Then Camset.MaxTiltPWM = TiltPWM     'Update Max value
                    ' PotTestReading gives the graph's x position, while PWMCount is the divisor
                    ' for the averages. Both go up by one for each good reading.
                    Camset.PotTestReading += 1                                          'Increment Displayed Number Of Readings
                    Camset.PWMCount += 1                                                'Increment Reading Count
                    Camset.PanPWMTotal += PanPWM                                        'Increment Pan PWM Total
                    Camset.TiltPWMTotal += TiltPWM                                      'Increment Tilt PWM Total
                    ' Averages come from running totals each time: readings of 100 and 120 give
                    ' PanPWMTotal 220, PWMCount 2 and an average of 110. PWMCount is raised just
                    ' above, so it is at least 1 here.
                    Camset.AveragePanPWM = Camset.PanPWMTotal / Camset.PWMCount         'Calculate Current Average Value
                    Camset.AverageTiltPWM = Camset.TiltPWMTotal / Camset.PWMCount       'Calculate Current Average Value
                    MotorTestMain.PanPosLabel.Text = Format(PanPosition)                'Output Results to Screen - Pan Positions
                    MotorTestMain.PanPWMLabel.Text = Format(PanPWM)                     'pan PWM
                    MotorTestMain.PanSpeedLabel.Text = Format(PanSpeed)                 'Pan Speed
                    MotorTestMain.TiltPosLabel.Text = Format(TiltPosition)              'Tilt Position
                    MotorTestMain.TiltPWMLabel.Text = Format(TiltPWM)                   'Tilt PWM
                    MotorTestMain.TiltSpeedLabel.Text = Format(TiltSpeed)               'Tilt Speed
                    MotorTestMain.MotorTestMinTiltPWM.Text = Format(Camset.MinTiltPWM)  'Min Tilt
                    MotorTestMain.MotorTestMaxTiltPWM.Text = Format(Camset.MaxTiltPWM)  'max tilt
                    MotorTestMain.MotorTestAverageTiltPWM.Text = Format(Camset.AverageTiltPWM)'Ave Tilt
                    MotorTestMain.MotorTestMinPanPWM.Text = Format(Camset.MinPanPWM)        'Min Pan
                    MotorTestMain.MotorTestMaxPanPWM.Text = Format(Camset.MaxPanPWM)        'max Pan
                    MotorTestMain.MotorTestAveragePanPWM.Text = Format(Camset.AveragePanPWM)    'Ave Pan
                    MotorTestMain.PSULevelLabel.Text = Format(PSUVoltage, "0.00") & " V"'PSU Level
                    ' Each good reading is both logged and plotted with the same values. The log
                    ' is indexed by PWMCount and the plot by PotTestReading.
                    MotorTestMain.WritePotTestToXML(Camset.PWMCount, PanPosition, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSUVoltage)'Log Results
                    MotorTestMain.PlotGraph(Camset.PotTestReading, PanPosition, PanPWM, Camset.MinPanPWM, Camset.MaxPanPWM, Camset.AveragePanPWM, TiltPosition, TiltPWM, Camset.MinTiltPWM, Camset.MaxTiltPWM, Camset.AverageTiltPWM, PSUVoltage)     'Add Point To Graphs
                Else
                    ' On timeout the labels keep their last values. The one-second pause spaces
                    ' out retries, and clearing Response drops any partial reply.
                    Camset.Delay(1000)
                    Response = ""
                End If
                ' Back to boot-parse mode, so stray bytes between polls no longer grow Response.
                CommandResponse = False
            Case 1
                ' Speed comes straight from the motor test track bar and is scaled by
                ' ManualControl. The tilt flags stay set until step 5 calls StopMic, so later
                ' movement messages keep including them.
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
                ' Clears every movement flag and sends one all-off control message.
                StopMic()
                PotTestControl = 0
            Case 6
                ' Steps 6 and 7 store presets 1 and 2 at the current position, and steps 8 and 9
                ' recall them.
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
        ' Runs after every step, including unknown step numbers, which otherwise do nothing.
        Camset.Delay(50)                        '50ms between commands
    End Sub

    ''' <summary>
    ''' Fed one received byte per call. In reply mode (CommandResponse True) the byte is appended to
    ''' Response, and the reply is marked complete at ResponseLength characters. Otherwise the bytes
    ''' are read as boot text: byte 10 followed by 13 starts a message, printable bytes are
    ''' collected, and the next byte 10 ends it. When it ends, an address found after "ID is:" is
    ''' copied into Camset.CurrentAddress.
    ''' </summary>
    Public Sub ReceiveData(ByVal Receive As Byte) Implements Control.ReceiveData
        'Receives Data From the MIC, In the form of Received Byte Byte By Byte
        Dim CopyCount As Integer = 0                                'loop Counter
        Dim CommunicationType As String = ""                        'String for address checking
        ' Every byte, in either mode, is first shown in hex on the communications display.
        Communications.Receive(Utils.CharToHex(Receive))            'Update Receive display
        If CommandResponse = True Then                              'If a reply to a requested message is required
            Response = Response & Chr(Receive)                      'add the current byte on to the response string
            ' Uses >= so bytes beyond the expected length still append. The status label is
            ' rebuilt from the whole of Response on each of them.
            If Len(Response) >= ResponseLength Then                 'If the current length of response is equal to the expected response
                ResponseSaved = True                                'set response Flag to true
                Camset.ReceiveStatusLabel.Text = "Receive :: "
                For CopyCount = 1 To Len(Response)
                    Camset.ReceiveStatusLabel.Text = Camset.ReceiveStatusLabel.Text & Utils.CharToHex(Asc(Mid(Response, CopyCount, 1))) & ","
                Next
            End If
        Else
            ' The byte value 10, the value of the Aux_Backlight constant, ends a boot message.
            ' This check runs before the header check below, so the same byte also serves as the
            ' first half of the next header.
            If Receive = Aux_Backlight Then
                If MessageType = MessageTypeBoot Then               'If this is the terminating byte from the boot message command
                    ' CopyCount is reused here as the position of "ID is:" in the text, or 0 when
                    ' the text has none.
                    CopyCount = InStr(Response, "ID is:")           'Is there an address within the command
                    If CopyCount > 0 Then                           '
                        Dim loopCount As Integer = 1                'Loop Counter
                        Do
                            ' Checks the five characters at CopyCount + 6 to CopyCount + 10, just
                            ' after the six-character "ID is:", and keeps only digits. In "ID is:
                            ' 12" the space is skipped and "12" is kept. Digits split by other
                            ' characters are joined, so "1 2" also gives "12".
                            If Mid(Response, CopyCount + 5 + loopCount, 1) Like "[0-9]" Then 'Build up expected address character By Character
                                CommunicationType = CommunicationType & Mid(Response, CopyCount + 5 + loopCount, 1)
                            End If
                            loopCount += 1
                        Loop Until loopCount > 5                    'until we have checked 5 characters after the type description
                        ' The box is cleared only when the text carries "ID is:". A message with
                        ' it replaces earlier text, while messages without it are appended below.
                        Camset.BootMessage.Text = ""                'clear boot message box
                        ' Send reads CurrentAddress for every later command, so this line
                        ' redirects all further commands to the reported address. If none of the
                        ' five characters is a digit, the box keeps its current address.
                        If CommunicationType <> "" Then Camset.CurrentAddress.Text = CommunicationType 'set address box to current address
                    End If
                    Camset.BootMessage.Text = Camset.BootMessage.Text & Response & vbNewLine 'Add the boot message string to the rest of the boot message
                End If
                ' Runs on every byte 10, in boot mode or not, so a byte 10 while idle also
                ' discards any text gathered so far.
                Response = ""                                       'Reset response string
                ResponseSaved = False                               'response Flag Off
                MessageType = MessageTypeNothing                    'We have received the last byte, so signal return to normal
            End If
            ' Header check: idle, previous byte 10 and current byte 13 switch to boot mode. Exit
            ' Sub skips the PreviousByte update, so while idle after a 10, PreviousByte stays 10
            ' and the next 13 starts a boot message even with other bytes in between.
            If MessageType = MessageTypeNothing And PreviousByte = Aux_Backlight Then 'This part of the code checks for A,<CR> - the header of the boot message
                If Receive = 13 Then                                'Detect CR
                    MessageType = MessageTypeBoot                   'Second part of a boot message has arrived
                    ReceiveCount = 0                                'Reset the byte counter as a transition has been detected
                End If
                Exit Sub
            ElseIf MessageType = MessageTypeBoot Then               'Has this data been sent from the MIC?
                ' Only codes 32 to 127 are kept, so control bytes such as the header's 13 never
                ' appear in the boot text.
                If Receive >= 32 And Receive <= 127 Then            'if it is just ASCII text then add to the message
                    Response = Response & Chr(Receive)
                End If
                ReceiveCount += 1                                   'Increment the counter
            End If
        End If
        ' Reached on every path except the idle-header branch above.
        PreviousByte = Receive                                      'Record the previous byte for the next check
    End Sub

    ''' <summary>
    ''' Waits by looping on Application.DoEvents, so the UI keeps processing messages during the
    ''' wait. Returns True as soon as ReceiveData sets ResponseSaved, or False after WaitmS
    ''' milliseconds. It clears Response and ResponseSaved on entry, so reply bytes that ReceiveData
    ''' stored before the call are discarded.
    ''' </summary>
    Public Function WaitForResponse(ByVal WaitmS As Integer) As Boolean
        'Waits for a response from the MIC
        ResponseSaved = False                                       'Reset Response flag
        Response = ""                                               'Clear Response
        ' DateAndTime.Timer counts seconds since midnight, including fractions. The elapsed time
        ' is taken modulo one day, so a wait that crosses midnight still times out; for example,
        ' 500 ms ends once 0.5 s have passed.
        Dim TimerVal As Double = DateAndTime.Timer                  'Record Start time
        ' Worked case across midnight: a start of 86399.8 and a current time of 0.3 give (0.3 -
        ' 86399.8 + 86400) Mod 86400 = 0.5, which ends a 500 ms wait.
        Do While ResponseSaved = False And ((DateAndTime.Timer - TimerVal + 86400) Mod 86400) < WaitmS / 1000 'Keep checking until either the timeout condition is met, Or we get a response
            Application.DoEvents()
        Loop
        Return ResponseSaved                                        'Return Flag State
    End Function

    ''' <summary>
    ''' Only records the step; the next PotTest call acts on it and, for steps 1 to 9, sets it back
    ''' to 0.
    ''' </summary>
    Public Sub SetPotTestControl(ByVal Control As Integer) Implements Control.SetPotTestControl
        'Sets The Procedure to follow for pot test
        PotTestControl = Control
    End Sub

    ''' <summary>
    ''' Ordinary presets end at 34. The higher numbers up to 115 used by the setter methods go
    ''' through LearnPreset instead.
    ''' </summary>
    Public Function MaxPreset() As Integer Implements Control.MaxPreset
        Return MaxPresetNo                                          'Returns the Maximum number of Presets
    End Function

    ''' <summary>
    ''' Builds 7, then 5 plus the high part, then the low 7 bits. Preset 1 gives 7, 5, 1. It differs
    ''' from LearnPreset only in using 5 where LearnPreset uses 4, and in having no 50 ms pause
    ''' before sending.
    ''' </summary>
    Public Sub GotoPreset(ByVal Preset As Integer) Implements Control.GotoPreset
        'Goes To the already learnt preset number
        Dim LLS As Integer = 0                                      'Byte 1
        Dim MS As Integer = 0                                       'Byte 2
        Data = Chr(7)                                               'Start Goto Preset Command String
        If Preset < 128 Then                                        'If preset is less than 128
            LLS = Preset                                            'Just put the preset number Into byte 1
        Else
            LLS = Preset And 127                                    'Else only assign the least significant 7 bits to Byte 1
            ' And 896 keeps bits 7 to 9, and \ 2 moves them down one place. Preset 130 gives LLS =
            ' 130 And 127 = 2 and MS = 128 \ 2 = 64, so the data is 7, 69, 2.
            MS = (Preset And 896) \ 2                               'and then assign the 3 Most significant bytes to byte 2
        End If
        Data = Data & Chr(MS + 5) & Chr(LLS)                        'Build up the data to be sent
        Send(Data)                                                  'Send the data
    End Sub

    ''' <summary>
    ''' Same encoding as GotoPreset with 4 as the base of the second byte. Many setting and privacy
    ''' methods pass reserved numbers here, so any change to this encoding changes all of them. The
    ''' 50 ms pause comes before sending, which spaces this message from whatever was sent just
    ''' before.
    ''' </summary>
    Public Sub LearnPreset(ByVal Preset As Integer) Implements Control.LearnPreset
        'Learns the present position into the passed preset number
        Dim LLS As Integer = 0                                      'Byte 1
        Dim MS As Integer = 0                                       'Byte 2
        Data = Chr(7)                                               'Start Learn Preset Command String
        If Preset < 128 Then                                        'If preset is less than 128
            LLS = Preset                                            'Just put the preset number Into byte 1
        Else
            LLS = Preset And 127                                    'Else only assign the least significant 7 bits to Byte 1
            MS = (Preset And 896) \ 2                               'and then assign the 3 Most significant bytes to byte 2
        End If
        ' Preset 48 gives 7, 4, 48, and preset 130 gives 7, 68, 2.
        Data = Data & Chr(MS + 4) & Chr(LLS)                        'Build up the data to be sent
        Camset.Delay(50)
        Send(Data)                                                  'Send the data
    End Sub

    ''' <summary>
    ''' Multiplies by 0.15 and stores the product in an Integer, so the result is always between 1
    ''' and 15, even for a zero or negative input.
    ''' </summary>
    Public Function ScaleSpeed(ByVal SpeedPercent As Integer) As Integer
        'Converts a percentage speed value to a 1-15 scaled value for the MIC
        Dim TempSpeed As Integer
        ' Assigning to an Integer rounds to the nearest whole number, with ties going to the even
        ' one. So 100 gives 15, 50 gives 7.5 rounded to 8, 10 gives 1.5 rounded to 2, and 3 gives
        ' 0.45 rounded to 0, which is then raised to 1.
        TempSpeed = 0.15 * SpeedPercent
        If TempSpeed < 1 Then TempSpeed = 1
        If TempSpeed > MaxSpeed Then TempSpeed = MaxSpeed
        Return TempSpeed
    End Function

    ''' <summary>
    ''' Packs the current movement flags into one message: 5, then three control bytes. Every flag
    ''' left on by an earlier call is resent, so Up followed by Right sends tilt and pan together
    ''' until StopMic. For example, Right(100) alone with the slow-zoom box unchecked sends the data
    ''' 5, 112, 120, 1.
    ''' </summary>
    Public Sub ManualControl()
        'Sends Manual Control Commands To The MIC
        Dim [Set] As Integer = 0                                    'Control Byte 1 Holder
        Data = Chr(5)                                               'Build Start of string
        ' Byte 1 is 112 (&H70) when the slow-zoom box is unchecked and 0 when it is checked. The
        ' tilt speed 1 to 15 lands in the low four bits, so Up(100) makes byte 1 112 + 15 = 127.
        If AuxQuickStart.SlowZoomCheck.Checked = False Then [Set] = 112 'Slow Zoom Bit
        If TiltOn = True Then [Set] += ScaleSpeed(TiltSpeed)        'Tilt Speed
        Data = Data & Chr([Set])                                    'Put control byte 1 Into the send string
        [Set] = 0                                                   'Clear Control Byte 2
        ' In byte 2 the pan speed times 8 takes bits 3 to 6 (8 to 120), iris uses 2 or 4 and far
        ' focus uses 1, so no two fields overlap.
        If PanOn = True Then [Set] = ScaleSpeed(PanSpeed) * 8       'Pan Speed Control Bits
        If StopIris = False Then                                    '
            If CloseIris = True Then '                              '
                [Set] += 2                                          'Close Iris Bit
            Else
                [Set] += 4                                          'Open Iris Bit
            End If
        End If
        ' FocusFar, which sets FocusFarBit True, lands here as bit 0 of byte 2, while FocusNear
        ' shows up as &H40 in byte 3 below.
        If FocusOn = True Then If FocusFarBit = True Then [Set] += 1 'Focus Near Bit
        Data = Data & Chr([Set])                                    'Put control byte 2 Into the send string
        [Set] = 0                                                   'Control byte 3
        ' Byte 3 holds the directions: &H40 focus near, &H10 zoom out, &H20 zoom in, 4 tilt down,
        ' 8 tilt up, 1 pan right and 2 pan left. Zoom in with tilt up and pan left gives &H20 + 8
        ' + 2 = 42.
        If FocusOn = True Then If FocusFarBit = False Then [Set] += &H40 'Focus Far Bit (n.b. weirdness!)
        If ZoomOn = True Then
            If ZoomOutBit = True Then                               'Zoom Direction Bit
                [Set] += &H10
            Else
                [Set] += &H20
            End If
        End If
        If TiltOn = True Then
            If TiltDown = True Then                                 'Tilt Control Bits
                [Set] += 4
            Else
                [Set] += 8
            End If
        End If
        If PanOn = True Then
            If PanRight = True Then                                 'Pan Direction Control Bits
                [Set] += 1
            Else
                [Set] += 2
            End If
        End If
        Data = Data & Chr([Set])                                    'Put control byte 3 Into the send string
        Send(Data)                                                  'Send the message
        ' CommandResponse is False here, so ReceiveData never sets ResponseSaved, and this call
        ' returns only after the full Camset.DefaultWait. In effect it is a fixed pause whenever
        ' the two-wire box is unchecked.
        If CamsetSettings.TwoWire.Checked = False Then WaitForResponse(Camset.DefaultWait) 'Wait for the command to finish before continuing
    End Sub

    ''' <summary>
    ''' Frames the data as length, address high, address low, data and checksum. The address is the
    ''' number in Camset.CurrentAddress minus one, split into two 7-bit bytes, and the checksum is
    ''' the sum of all earlier bytes And 127. Every command in the class passes through here, so the
    ''' address box is read again for each message.
    ''' </summary>
    Public Sub Send(ByVal Data As String)
        'Send a string of Data to the Mic
        Dim LLS As Integer = 0                                      'Address low 7 bits
        Dim MS As Integer = 0                                       'Address most significant 7 bits
        Dim CheckSum As Integer                                     'Check sum
        Dim CopyCount As Integer                                    'Counter for the check sum
        ' For three data bytes this is 3 + 3 + 128 = 134. The count covers the data and the three
        ' header bytes but not the checksum, and the added 128 sets bit 7.
        Dim FinalMessageLength As Integer = Len(Data) + 3 + 128     'Work out total message length from the data
        ' Val reads the leading number of the box, so box 1 becomes address 0 on the wire.
        Dim TempAddress As Integer = Val(Camset.CurrentAddress.Text) - 1  'Get mic address from form and convert to integer
        If TempAddress < 128 Then                                   'if the address requires only 1 byte
            LLS = TempAddress                                       'put address into least significant byte...
        Else
            ' An address of 200 becomes 199: 199 And 127 = 71 and (199 And 16256) >> 7 = 1. The
            ' mask keeps bits 7 to 13, the seven bits above the low byte.
            LLS = TempAddress And 127                               'put address least significant 7 bits into LL byte
            MS = (TempAddress And 16256) >> 7                       'and most significant bits Into higher byte
        End If
        Data = Chr(FinalMessageLength) & Chr(MS) & Chr(LLS) & Data  'Build up the message
        CheckSum = 0                                                    'reset check sum value
        ' Sums every byte from the length byte through the last data byte. With address 1,
        ' GotoPreset(1) sends 134, 0, 0, 7, 5, 1, whose sum 153 And 127 gives a checksum of 25.
        For CopyCount = 1 To Len(Data)                              'calculate the check sum value
            CheckSum = CheckSum + Asc(Mid(Data, CopyCount, 1))
        Next CopyCount
        CheckSum = CheckSum And 127                                 'modulo 128 data
        Data = Data & Chr(CheckSum)                                 'add the check sum byte to the end of the message
        Communications.Transmit(Data)                               'transmit data
    End Sub

    ''' <summary>
    ''' Sends 7, then 1 for on or 2 for off plus the high part, then the low 7 bits. Aux 15 on gives
    ''' 7, 1, 15. The leading 7 is shared with the preset messages, which use 4 and 5 in the second
    ''' byte instead.
    ''' </summary>
    Public Sub SetAux(ByVal AuxNumber As Integer, ByVal State As Boolean)
        Dim LSB As Integer = 0
        Dim MS As Integer = 0
        Data = Chr(7)                                                   'start to build up aux command string
        If AuxNumber < 128 Then                                         'handle splitting of aux commands into byte elements
            LSB = AuxNumber
        Else
            LSB = AuxNumber And 127
            ' >> 3 moves bits 7 to 9 to bits 4 to 6. For 246: LSB = 118 and MS = 128 >> 3 = 16, so
            ' "on" sends 7, 17, 118. For 292: LSB = 36 and MS = 256 >> 3 = 32, so "on" sends 7,
            ' 33, 36.
            MS = (AuxNumber And 896) >> 3
        End If
        If State = True Then                                            'If we are turning an aux on then add 1
            Data = Data & Chr(MS + 1) & Chr(LSB)                        'build up aux command string
        Else                                                            'else add 2
            Data = Data & Chr(MS + 2) & Chr(LSB)                        'build up aux command string
        End If
        Send(Data)                                                      'Send the data to the MIC
    End Sub

    ''' <summary>
    ''' Sets the tilt flags only, so a pan, zoom or focus already on stays in the message this
    ''' sends.
    ''' </summary>
    Public Sub Up(ByVal Speed As Integer) Implements Control.Up
        TiltOn = True
        TiltDown = False
        TiltSpeed = Speed
        ManualControl()
    End Sub

    ''' <summary>
    ''' Same as Up with the down flag. The tilt speed field is shared, so the most recent call's
    ''' speed wins.
    ''' </summary>
    Public Sub Down(ByVal Speed As Integer) Implements Control.Down
        TiltOn = True
        TiltDown = True
        TiltSpeed = Speed
        ManualControl()
    End Sub

    ''' <summary>
    ''' Sets the pan flags and speed. Tilt state from earlier calls is kept and sent as well.
    ''' </summary>
    Public Sub Left(ByVal Speed As Integer) Implements Control.Left
        PanOn = True
        PanRight = False
        PanSpeed = Speed
        ManualControl()
    End Sub

    ''' <summary>
    ''' With nothing else on and a speed of 100, this sends the data 5, 112, 120, 1 when the
    ''' slow-zoom box is unchecked.
    ''' </summary>
    Public Sub Right(ByVal Speed As Integer) Implements Control.Right
        PanOn = True
        PanRight = True
        PanSpeed = Speed
        ManualControl()
    End Sub

    ''' <summary>
    ''' Clears the on flags but keeps the directions and speeds. With the flags off, ManualControl
    ''' sends byte 1 as 112 or 0 (the slow-zoom value alone) and bytes 2 and 3 as 0.
    ''' </summary>
    Public Sub StopMic() Implements Control.StopMic
        'Stop Pan, Tilt, Zoom, Focus,Iris
        PanOn = False
        TiltOn = False
        ZoomOn = False
        StopIris = True
        FocusOn = False
        ManualControl()
    End Sub

    ''' <summary>
    ''' Zoom carries no speed of its own: the only other zoom value sent is the slow-zoom setting in
    ''' byte 1.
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
    ''' Ends up as &amp;H40 in byte 3, while FocusFar sets bit 0 of byte 2.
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
    ''' Sends one message with the open-iris bit (4 in byte 2), then StopMic sends a second with it
    ''' off, which makes a single short step. StopMic also clears the pan, tilt, zoom and focus
    ''' flags, so the second message carries no movement either.
    ''' </summary>
    Public Sub IrisOpen() Implements Control.IrisOpen
        'Open Iris, then stop
        StopIris = False
        CloseIris = False
        ManualControl()
        StopMic()
    End Sub

    ''' <summary>
    ''' As IrisOpen, but the step carries the close bit (2 in byte 2), followed by the same all-off
    ''' StopMic message.
    ''' </summary>
    Public Sub IrisClose() Implements Control.IrisClose
        'close Iris, then stop
        StopIris = False
        CloseIris = True
        ManualControl()
        StopMic()
    End Sub

    ''' <summary>
    ''' Auto iris is sent as manual-iris aux 3 switched off; ManualIris switches the same aux on.
    ''' </summary>
    Public Sub AutoIris() Implements Control.AutoIris
        SetAux(Aux_Manual_Iris, False)
    End Sub

    Public Sub ManualIris() Implements Control.ManualIris
        SetAux(Aux_Manual_Iris, True)
    End Sub

    ''' <summary>
    ''' Auto focus is sent as manual-focus aux 1 switched off; ManualFocus switches it on.
    ''' </summary>
    Public Sub AutoFocus() Implements Control.AutoFocus
        SetAux(Aux_Manual_Focus, False)
    End Sub

    Public Sub ManualFocus() Implements Control.ManualFocus
        SetAux(Aux_Manual_Focus, True)
    End Sub

    Public Sub Wiper() Implements Control.Wiper
        ' The aux state follows the quick-start check box at the time of the call, so the box must
        ' already show the wanted state. PTZScale, Washer, IR, DigitalZoom and AutoPan below work
        ' the same way with their own boxes.
        SetAux(Aux_Wipe, AuxQuickStart.WiperCheck.Checked)
    End Sub

    Public Sub PTZScale() Implements Control.PTZScale
        SetAux(Aux_PTZ_Scale, AuxQuickStart.PTZScaleCheck.Checked)
    End Sub

    Public Sub Washer() Implements Control.Washer
        SetAux(Aux_Wash, AuxQuickStart.WasherCheck.Checked)
    End Sub

    Public Sub IR() Implements Control.IR
        SetAux(Aux_IR, AuxQuickStart.IRCheck.Checked)
    End Sub

    Public Sub DigitalZoom() Implements Control.DigitalZoom
        SetAux(Aux_Digital_Zoom, AuxQuickStart.DZCheck.Checked)
    End Sub

    Public Sub AutoPan() Implements Control.AutoPan
        SetAux(Aux_Auto_Pan, AuxQuickStart.AutoPanCheck.Checked)
    End Sub

    Public Sub PanReverseOn() Implements Control.PanReverseOn
        ' Each on/off pair from here on sends one aux number, True for on and False for off.
        SetAux(Aux_Pan_Reverse, True)
    End Sub

    Public Sub PanReverseOff() Implements Control.PanReverseOff
        SetAux(Aux_Pan_Reverse, False)
    End Sub

    Public Sub TiltReverseOn() Implements Control.TiltReverseOn
        SetAux(Aux_Tilt_Reverse, True)
    End Sub

    Public Sub TiltReverseOff() Implements Control.TiltReverseOff
        SetAux(Aux_Tilt_Reverse, False)
    End Sub

    Public Sub ImageFlipOn() Implements Control.ImageFlipOn
        SetAux(Aux_Image_Flip, True)
    End Sub

    Public Sub ImageFlipOff() Implements Control.ImageFlipOff
        SetAux(Aux_Image_Flip, False)
    End Sub

    Public Sub WashWipeOn() Implements Control.WashWipeOn
        SetAux(Aux_WashWipe, True)
    End Sub

    Public Sub WashWipeOff() Implements Control.WashWipeOff
        SetAux(Aux_WashWipe, False)
    End Sub

    Public Sub AutoAlarmOn() Implements Control.AutoAlarmOn
        ' Aux 16 only switches the feature. The alarm position itself is stored separately by
        ' LearnAlarmPos as preset 49.
        SetAux(Aux_Auto_Alarm, True)
    End Sub

    Public Sub AutoAlarmOff() Implements Control.AutoAlarmOff
        SetAux(Aux_Auto_Alarm, False)
    End Sub

    Public Sub MultiAlarmOn() Implements Control.MultiAlarmOn
        ' Aux 26 only switches the feature. Its positions are learned by LearnMultiAlarmPos as
        ' presets 35 upwards.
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
        SetAux(Aux_Lowlight, False)
    End Sub

    Public Sub AutoLowlightOff() Implements Control.AutoLowlightOff
        SetAux(Aux_Lowlight, False)
    End Sub

    Public Sub AutoFlipOn() Implements Control.AutoFlipOn
    End Sub

    Public Sub AutoFlipOff() Implements Control.AutoFlipOff
    End Sub

    Public Sub PhotocellIROn() Implements Control.PhotocellIROn
        ' Aux 36, separate from Auto IR (aux 24) and IR illumination (aux 42), each of which has
        ' its own on/off pair.
        SetAux(Aux_Photocell_IR, True)
    End Sub

    Public Sub PhotocellIROff() Implements Control.PhotocellIROff
        SetAux(Aux_Photocell_IR, False)
    End Sub

    Public Sub CameraPowerOn() Implements Control.CameraPowerOn
        ' Aux 9 with True for on and False for off.
        SetAux(Aux_Cam_Power, True)
    End Sub

    Public Sub CameraPowerOff() Implements Control.CameraPowerOff
        SetAux(Aux_Cam_Power, False)
    End Sub

    Public Sub AutoIROn() Implements Control.AutoIROn
        SetAux(Aux_Auto_IR, True)
    End Sub

    Public Sub AutoIROff() Implements Control.AutoIROff
        SetAux(Aux_Auto_IR, False)
    End Sub

    ''' <summary>
    ''' Sends six queries, each a double-quote character, a type code 0 to 5 and a zero byte, and
    ''' waits up to Camset.DefaultWait for an 11-character reply to each. The first four characters
    ''' are read as hex. A temperature is value / 10 - 40, so "01F4" (500) shows 10, and a humidity
    ''' is value / 10, so "0258" (600) shows 60. A query that times out leaves its label unchanged,
    ''' and the loop moves on to the next type.
    ''' </summary>
    Public Sub GetTempHumidity() Implements Control.GetTempHumidity
        Dim TypeCount As Byte                                       'Loop Counter
        ResponseLength = Aux_BW
        ' Stays True across all six queries. WaitForResponse clears Response after each send, so
        ' each reply is read from character 1.
        CommandResponse = True                                      'This command is expecting a response from the MIC
        For TypeCount = 0 To 5
            ' TypeCount is a Byte, so Chr(TypeCount) is the type code itself as a single byte.
            Data = """" & Chr(TypeCount) & Chr(0)                   'Build the tmp/humidity data command string
            Send(Data)                                              'Send the command
            If WaitForResponse(Camset.DefaultWait) = True Then      'wait for the expected response
                Select Case TypeCount
                    Case 0
                        TemperatureTimers.CurrentTempLabel.Text = (Val("&H" & Mid(Response, 1, 4))) / 10 - 40
                    Case 1
                        TemperatureTimers.MaxTempLabel.Text = (Val("&H" & Mid(Response, 1, 4))) / 10 - 40
                    Case 2
                        TemperatureTimers.MinTempLabel.Text = (Val("&H" & Mid(Response, 1, 4))) / 10 - 40
                    Case 3
                        TemperatureTimers.CurrentHumidityLabel.Text = (Val("&H" & Mid(Response, 1, 4))) / 10
                    Case 4
                        TemperatureTimers.MaxHumidityLabel.Text = (Val("&H" & Mid(Response, 1, 4))) / 10
                    Case 5
                        TemperatureTimers.MinHumidityLabel.Text = (Val("&H" & Mid(Response, 1, 4))) / 10
                End Select
            End If
        Next TypeCount
        CommandResponse = False                                     'Cancel response required
    End Sub

    ''' <summary>
    ''' Same exchange as GetTempHumidity for types 7 to 13, one type per counter. Each reply carries
    ''' a day count in characters 1 to 4, then hours, minutes and seconds as two hex characters each
    ''' at positions 5, 7 and 9. A query that times out leaves its boxes unchanged.
    ''' </summary>
    Public Sub GetTimers() Implements Control.GetTimers
        Dim TypeCount As Byte                                       'Loop Counter
        ResponseLength = Aux_BW
        CommandResponse = True                                      'This command is expecting a response from the MIC
        For TypeCount = 7 To 13
            Data = """" & Chr(TypeCount) & Chr(0)                   'Build the operational Times commands
            Send(Data)                                              'Send data to the MIC
            If WaitForResponse(Camset.DefaultWait) = True Then      'Wait For the response from the MIC
                Select Case TypeCount
                    Case 7                                          'The day count is broken into weeks and days
                        ' "000F" is 15 days, shown as weeks 02 and days 01. The "0#" format pads
                        ' each field to at least two digits, so 5 hours from "05" also shows as
                        ' 05.
                        TemperatureTimers.SinceBuiltW.Text = Format((Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                        TemperatureTimers.SinceBuiltD.Text = Format((Val("&H" & Mid(Response, 1, 4))) Mod 7, "0#")
                        TemperatureTimers.SinceBuiltH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                        TemperatureTimers.SinceBuiltM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                        TemperatureTimers.SinceBuiltS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
                    Case 8
                        TemperatureTimers.OnTourW.Text = Format((Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                        TemperatureTimers.OnTourD.Text = Format((Val("&H" & Mid(Response, 1, 4))) Mod 7, "0#")
                        TemperatureTimers.OnTourH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                        TemperatureTimers.OnTourM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                        TemperatureTimers.OnTourS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
                    Case 9
                        TemperatureTimers.PanningW.Text = Format((Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                        TemperatureTimers.PanningD.Text = Format((Val("&H" & Mid(Response, 1, 4))) Mod 7, "0#")
                        TemperatureTimers.PanningH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                        TemperatureTimers.PanningM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                        TemperatureTimers.PanningS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
                    Case 10
                        TemperatureTimers.TiltingW.Text = Format((Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                        TemperatureTimers.TiltingD.Text = Format((Val("&H" & Mid(Response, 1, 4))) Mod 7, "0#")
                        TemperatureTimers.TiltingH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                        TemperatureTimers.TiltingM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                        TemperatureTimers.TiltingS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
                    Case 11
                        TemperatureTimers.StationaryW.Text = Format((Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                        TemperatureTimers.StationaryD.Text = Format((Val("&H" & Mid(Response, 1, 4))) Mod 7, "0#")
                        TemperatureTimers.StationaryH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                        TemperatureTimers.StationaryM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                        TemperatureTimers.StationaryS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
                    Case 12
                        TemperatureTimers.WipingW.Text = Format((Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                        TemperatureTimers.WipingD.Text = Format((Val("&H" & Mid(Response, 1, 4))) Mod 7, "0#")
                        TemperatureTimers.WipingH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                        TemperatureTimers.WipingM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                        TemperatureTimers.WipingS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
                    Case 13
                        TemperatureTimers.IRW.Text = Format((Val("&H" & Mid(Response, 1, 4))) \ 7, "0#")
                        TemperatureTimers.IRD.Text = Format((Val("&H" & Mid(Response, 1, 4))) Mod 7, "0#")
                        TemperatureTimers.IRH.Text = Format(Val("&H" & Mid(Response, 5, 2)), "0#")
                        TemperatureTimers.IRM.Text = Format(Val("&H" & Mid(Response, 7, 2)), "0#")
                        TemperatureTimers.IRS.Text = Format(Val("&H" & Mid(Response, 9, 2)), "0#")
                End Select
            End If
        Next TypeCount
        CommandResponse = False                                     'Cancel response required
    End Sub

    Public Sub ClearStatistics() Implements Control.ClearStatistics
        ' Uses the same double-quote query command with type 6, which lies between the temperature
        ' types 0 to 5 and the timer types 7 to 13. No reply is awaited.
        Data = """" & Chr(6) & Chr(0)                               'Clear the stats - mainly of the temp / humidity section
        Send(Data)                                                  'Send the command
    End Sub

    Public Sub SetSerialNumber(ByVal Serial As String) Implements Control.SetSerialNumber
    End Sub

    Public Sub GetSerialNumber() Implements Control.GetSerialNumber
    End Sub

    Public Sub LearnMultiAlarmPos(ByVal AlarmNo As Byte) Implements Control.LearnMultiAlarmPos
        ' Alarm 1 maps to preset 35 and alarm 8 to 42. SetupForm enables only positions 1 to 8, so
        ' the range stays below the wash-wipe preset 47.
        LearnPreset(MULTI_ALARM_PRESET + AlarmNo - 1)
    End Sub

    Public Sub SetupIntShutter(ByVal ShutterSpeed As Byte) Implements Control.SetupIntShutter
    End Sub

    Public Sub SetupIntGain(ByVal Gain As Byte) Implements Control.SetupIntGain
    End Sub

    Public Sub LearnWashPos() Implements Control.LearnWashPos
        ' Stores the current position as reserved preset 47.
        LearnPreset(WASHWIPE_PRESET)
    End Sub

    Public Sub LearnAlarmPos() Implements Control.LearnAlarmPos
        ' Stores the current position as reserved preset 49.
        LearnPreset(AUTO_ALARM_GOTO_PRESET)
    End Sub

    Public Sub FindEndStops() Implements Control.FindEndStops
        ' Sent as a learn-preset message for reserved number 115, the highest number used here.
        LearnPreset(FIND_END_STOPS)
    End Sub

    Public Sub ShowBootMessage() Implements Control.ShowBootMessage
    End Sub

    Public Sub SetAlarmRelays(ByVal RelayData As Byte) Implements Control.SetAlarmRelays
        ' Sends 29, 1 and the relay byte exactly as the caller built it; no range check is made
        ' here.
        Data = Chr(29) & Chr(1) & Chr(RelayData)                    'Build up alarm settings message
        Send(Data)                                                  'Send the command
    End Sub

    Public Sub RecalibrateNow() Implements Control.RecalibrateNow
    End Sub

    Public Sub SetLensRecal(ByVal Inactivity As Byte, ByVal Period As Byte) Implements Control.SetLensRecal
    End Sub

    Public Sub SSTopLeft() Implements Control.SSTopLeft
        ' Stored as preset 95 at whatever position the unit is in when this is called;
        ' SSBottomRight uses 96 the same way.
        LearnPreset(SOFTLIMIT_TOP_LEFT_PRESET)
    End Sub

    Public Sub SSBottomRight() Implements Control.SSBottomRight
        LearnPreset(SOFTLIMIT_BOTTOM_RIGHT_PRESET)
    End Sub

    Public Sub NDZTopLeft() Implements Control.NDZTopLeft
        ' Non-dwell corners use presets 97 and 98, learned at the current position like the soft
        ' stops.
        LearnPreset(NONDWELL_TOP_LEFT_PRESET)
    End Sub

    Public Sub NDZBottomRight() Implements Control.NDZBottomRight
        LearnPreset(NONDWELL_BOTTOM_RIGHT_PRESET)
    End Sub

    Public Sub PrivacyMasksOn() Implements Control.PrivacyMasksOn
        ' Each privacy action from here on is a learn-preset message with a number from 99 to 113;
        ' masks on, for example, sends 7, 4, 110.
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

    Public Sub PrivacyCommand(ByVal Byte1 As Byte, ByVal Byte2 As Byte) Implements Control.PrivacyCommand
        ' A raw two-byte privacy command after 28. The orientation methods near the end of the
        ' class call this with fixed byte pairs.
        Data = ChrW(28) & Chr(Byte1) & Chr(Byte2)                       'Build the privacy command up
        Send(Data)                                                      'Send the Command
    End Sub

    ''' <summary>
    ''' Builds 30, line, column, colour, then the caption padded to 20 characters, reading the
    ''' position and colour from the caption radio buttons. Column is 0 for left, 12 - length / 2
    ''' for centre and 24 - length for right. Line is 0 for top, 5 for centre and 10 for bottom.
    ''' When no radio in a group is checked, that value stays 0.
    ''' </summary>
    Public Sub SetCaptions(ByVal CaptionType As Byte, ByVal Caption As String) Implements Control.SetCaptions
        'Captions are set using position, rather than choosing the caption type
        Dim CapColour As Integer                                    'Caption Colour Value
        Dim CapPosi As Integer                                      'Caption Position Value
        Dim CapLine As Byte                                         'Caption Line Number
        Dim CapCount As Byte                                        'Loop Counter
        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Or SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Or SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Then
            CapPosi = 0                                             'If the user has selected A left aligned position then set the position to 0
        End If
        If SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Or SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Or SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Then
            ' Len / 2 is a floating-point division, and the assignment rounds ties to even:
            ' "HELLO" (5 characters) gives 9.5 rounded to 10, and a 6-character caption gives 9.
            CapPosi = 12 - Len(Caption) / 2                         'If the user has selected A Centre aligned position then set the position to 12 - half the length of the string
        End If
        If SettingsCaptions.CaptionLocationTopRightRadio.Checked Or SettingsCaptions.CaptionLocationCentreRightRadio.Checked Or SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then
            ' "HELLO" gives 24 - 5 = 19.
            CapPosi = 24 - Len(Caption)                             'If the user has selected A Right aligned position then set the position to 24 - the length of the string
        End If
        If SettingsCaptions.CaptionLocationTopLeftRadio.Checked Or SettingsCaptions.CaptionLocationTopMiddleRadio.Checked Or SettingsCaptions.CaptionLocationTopRightRadio.Checked Then
            CapLine = 0                                             'If the user has selected A top aligned position then set the Line to 0
        End If
        If SettingsCaptions.CaptionLocationCentreLeftRadio.Checked Or SettingsCaptions.CaptionLocationCentreMiddleRadio.Checked Or SettingsCaptions.CaptionLocationCentreRightRadio.Checked Then
            CapLine = 5                                             'If the user has selected A Centre aligned position then set the line to 5
        End If
        If SettingsCaptions.CaptionLocationBottomLeftRadio.Checked Or SettingsCaptions.CaptionLocationBottomMiddleRadio.Checked Or SettingsCaptions.CaptionLocationBottomRightRadio.Checked Then
            CapLine = 10                                            'If the user has selected A Bottom aligned position then set the line to 10
        End If
        ' Colour codes run 0 to 6 in the order white, yellow, purple, red, cyan, green, blue; when
        ' several radios are checked, the last one wins.
        If SettingsCaptions.CaptionColourWhiteRadio.Checked Then CapColour = 0
        If SettingsCaptions.CaptionColourYellowRadio.Checked Then CapColour = 1
        If SettingsCaptions.CaptionColourPurpleRadio.Checked Then CapColour = 2
        If SettingsCaptions.CaptionColourRedRadio.Checked Then CapColour = 3
        If SettingsCaptions.CaptionColourCyanRadio.Checked Then CapColour = 4
        If SettingsCaptions.CaptionColourGreenRadio.Checked Then CapColour = 5
        If SettingsCaptions.CaptionColourBlueRadio.Checked Then CapColour = 6
        ' Adds one space per missing character, so "HELLO" gets 15 spaces. A caption of 20 or more
        ' characters skips the loop and is sent at its own length.
        For CapCount = Len(Caption) + 1 To 20                       'Capcount Acts as the actual CapNo Value at the end of the loop
            Caption = Caption & " "                                 'Pad caption out to length 20
        Next CapCount
        Data = Chr(30) & Chr(CapLine) & Chr(CapPosi) & Chr(CapColour) & Caption
        Send(Data)
    End Sub

    Public Sub ToggleCaptions() Implements Control.ToggleCaptions
    End Sub

    Public Sub ToggleCaptionMode() Implements Control.ToggleCaptionMode
    End Sub

    Public Sub SetSectorInformation(ByVal SectorNo As Byte, ByVal SectorStart As Byte, ByVal SectorEnd As Byte) Implements Control.SetSectorInformation
    End Sub

    Public Sub OnScreenDataOn() Implements Control.OnScreenDataOn
        ' On-screen data is aux 60, switched on here and off by OnScreenDataOff.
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

    Public Sub StartPresetTour(ByVal TourNumber As Integer) Implements Control.StartPresetTour
        ' Sends aux 17 on; ProgramPresetTour sends the same aux off.
        SetAux(Aux_Set_Tour_1_to_5, True)
    End Sub

    Public Sub StartPatternTour(ByVal TourNumber As Integer) Implements Control.StartPatternTour
    End Sub

    Public Sub ProgramPresetTour(ByVal TourNumber As Integer, ByVal MaxPresetNo As Integer, ByVal Dwell As Integer) Implements Control.ProgramPresetTour
        SetAux(Aux_Set_Tour_1_to_5, False)
    End Sub

    Public Sub StartRecordPattern(ByVal TourNumber As Integer) Implements Control.StartRecordPattern
    End Sub

    Public Sub StopRecordPattern(ByVal TourNumber As Integer) Implements Control.StopRecordPattern
    End Sub

    Public Sub InsertPatternPoint(ByVal TourNumber As Integer, ByVal PresetNumber As Integer, ByVal Speed As Integer, ByVal Dwell As Integer) Implements Control.InsertPatternPoint
    End Sub

    ''' <summary>
    ''' Order matters because Send reads Camset.CurrentAddress for every message. The two
    ''' fast-address auxes go to the old address, then the box is changed, and the final aux 1 on
    ''' goes to the new address. An address of 0 or above 16383 is replaced by 1 after a message
    ''' box. The function returns True in every case.
    ''' </summary>
    Public Function ChangeAddress(ByVal NewAddress As Integer) As Boolean Implements Control.ChangeAddress
        If NewAddress = 0 Or NewAddress > 16383 Then                'check if address is outside the available range
            If NewAddress = 0 Then MsgBox("Address value too low, setting to 1", , "Info") Else MsgBox("Address value too high, setting to 1", , "Info")
            NewAddress = 1                                          'If so set to 1
            MicSettings.NewAddress.Text = 1                         'and tell the user
        End If
        SetAux(Aux_Fast_Address_1, True)                                     'Enable the address changing aux
        SetAux(Aux_Fast_Address_2, True)                                     '
        Camset.CurrentAddress.Text = Format(NewAddress)             'Change the Cam set address
        SetAux(1, True)                                             'Set the address changing aux
        Return True                                                 'indicate success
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
    ''' Parses two-character hex pairs split by single separators, so "07 05 01" or "07,05,01"
    ''' become bytes 7, 5, 1, which Send then frames with header and checksum. Only digits and
    ''' upper-case A to F count as hex, so a lower-case letter acts as a separator and usually
    ''' leaves a short pair. A pair of any other length, an empty pair from two separators in a row,
    ''' or a trailing separator shows the error box and sends nothing.
    ''' </summary>
    Public Sub SendDirectCommand(ByVal Command As String) Implements Control.SendDirectCommand
        Dim CharCount As Integer
        Dim HexByte As String = Nothing
        Data = Nothing
        For CharCount = 1 To Len(Command)
            If IsNumeric(Mid(Command, CharCount, 1)) Or Mid(Command, CharCount, 1) Like "[A-F]" Then
                HexByte = HexByte & Mid(Command, CharCount, 1)
            Else
                ' Each separator closes the current pair, which must be exactly two characters
                ' long.
                If Len(HexByte) <> 2 Then
                    MsgBox("Incorrectly Formated Command", , "Info")
                    Exit Sub
                End If
                Data = Data & Chr(Val("&H" & HexByte))
                HexByte = Nothing
            End If
        Next CharCount
        ' The last pair has no separator after it, so it is checked and added here.
        If Len(HexByte) <> 2 Then
            MsgBox("Incorrectly Formated Command", , "Info")
            Exit Sub
        End If
        Data = Data & Chr(Val("&H" & HexByte))
        HexByte = Nothing
        Send(Data)
    End Sub

    ''' <summary>
    ''' Sets the shared forms up for this model: the serial port at 9600 baud, no parity, 8 data
    ''' bits and 1 stop bit, and each control enabled or disabled to match what this class sends.
    ''' Several enabled controls are read directly by methods here, such as SlowZoomCheck in
    ''' ManualControl, the control-card radios in PotTest and the caption radios in SetCaptions.
    ''' </summary>
    Public Sub SetupForm() Implements Control.SetupForm
        'Enable and disable required features on forms for MIC 400
        Camset.EnableListChanges = False                                    'Disable list changes when new MIC Selected
        Camset.SetupCommPort(9600, IO.Ports.Parity.None, 8, 1)              'Set Baud Rate and Parity
        Camset.ConfigureMicCommsButton.Enabled = True                       'Enable Comms Options
        SettingsControl.SSBottomRightButton.Enabled = True                  '
        SettingsControl.SSTopLeftButton.Enabled = True                      '
        SettingsControl.ClearSoftStopsButton.Enabled = True                 '
        SettingsControl.ClearNonDwellButton.Enabled = True                  '
        SettingsControl.NDZBottomRightButton.Enabled = True                 '
        SettingsControl.NDZTopLeftButton.Enabled = True                     '
        PresetsTours.StartTourButton.Enabled = True                         'Enable Preset Tour Options
        PresetsTours.PresetTourNumberText.Enabled = False                   '
        PresetsTours.TourMethod2DwellText.Enabled = False                   '
        PresetsTours.TourMethod2SpeedText.Enabled = False                   '
        PresetsTours.TourMethod2PresetText.Enabled = False                  '
        PresetsTours.StopRecordingTourButton.Enabled = False                'Disable Pattern TOur options
        PresetsTours.AddTourPointButton.Enabled = False                     '
        PresetsTours.StartRecordingTourButton.Enabled = False               '
        PresetsTours.SetTourButton.Enabled = True                           'Enable Learn Whole Tour Button
        PresetsTours.TourMethod1DwellText.Enabled = False                   'Disable single preset tour options
        PresetsTours.TourMethod1PresetText.Enabled = False                  '
        PresetsTours.LearnAllPresetsButton.Enabled = True                   'Enable Preset Options
        PresetsTours.PresetNumberButton.Enabled = True                      '
        PresetsTours.GotoPresetButton.Enabled = True                        '
        PresetsTours.LearnPresetButton.Enabled = True                       '
        PresetsTours.PresetNumberText.Enabled = True                        '
        MicSettings.MicBaudRateList.Enabled = True                          'Enable Baud Rate Options
        ' ManualControl reads TwoWire.Checked to decide whether to pause after each movement
        ' message. Disabling these options keeps whatever setting is already there.
        CamsetSettings.TwoWire.Enabled = False                              'Disable Communications Direction Option
        CamsetSettings.HalfDuplex.Enabled = False                           '
        CamsetSettings.FourWire.Enabled = False                             '
        AuxQuickStart.MenuButton.Enabled = False                            'disable menu aux button
        PTZControls.UpButton.Enabled = True                                 'Enable PTZ Buttons
        PTZControls.ZoomOutButton.Enabled = True                            '
        PTZControls.ZoomInButton.Enabled = True                             '
        AuxQuickStart.OnScreenDataCheck.Enabled = True                      'Enable PTZ Auxs
        AuxQuickStart.AutoPanCheck.Enabled = True                           '
        AuxQuickStart.DZCheck.Enabled = True                                '
        AuxQuickStart.IRCheck.Enabled = True                                '
        AuxQuickStart.WasherCheck.Enabled = True                            '
        AuxQuickStart.WiperCheck.Enabled = True                             '
        AuxQuickStart.PTZScaleCheck.Enabled = True                          '
        ' SlowZoomCheck decides byte 1 of every manual-control message, and the other boxes here
        ' supply the on/off state for the matching aux methods.
        AuxQuickStart.SlowZoomCheck.Enabled = True                          '
        AuxQuickStart.AutoFocusRadio.Enabled = True                         'Enable Focus Control
        AuxQuickStart.FocusFarButton.Enabled = True                         '
        AuxQuickStart.FocusNearButton.Enabled = True                        '
        AuxQuickStart.ManualFocusRadio.Enabled = True                       '
        AuxQuickStart.IrisControls.Enabled = True                           'enable Iris Control
        AuxQuickStart.IrisCloseButton.Enabled = True                        '
        AuxQuickStart.IrisOpenButton.Enabled = True                         '
        AuxQuickStart.ManualIrisRadio.Enabled = True                        '
        AuxQuickStart.AutoIrisRadio.Enabled = True                          '
        PTZControls.SpeedTrackBar.Enabled = True                            'enable Speed Control
        PTZControls.StopButton.Enabled = True                               '
        PTZControls.DownButton.Enabled = True                               '
        PTZControls.RightButton.Enabled = True                              '
        PTZControls.LeftButton.Enabled = True                               '
        Camset.ResetUniversalCamSetToolStripMenuItem.Enabled = True         'Enable tools menu for Default setting
        Camset.ShowBootMessageToolStripMenuItem.Enabled = False             'Disable Boot Message Option
        Camset.RunSelfDiagnosisToolStripMenuItem.Enabled = False            'Disable Self Diagnosis Option
        Camset.ResetMICToolStripMenuItem.Enabled = False                    'Disable Reset Mic Option
        MicSettings.NewAddress.Enabled = True                               'Enable Address Change Options
        Camset.CurrentAddress.Enabled = True                                '
        ' The site fields are hidden for this model.
        Camset.SiteText.Visible = False                                     'Disable Site Options
        Camset.SiteLabel.Visible = False                                    '
        Camset.CamsetBaudRateList.Enabled = True                            'Enable Baud rate options
        ' Offers only 2400 and 9600 and selects 9600, matching the port speed set above.
        Camset.CamsetBaudRateList.Items.Clear()                             '
        Camset.CamsetBaudRateList.Items.Add("2400")                         '
        Camset.CamsetBaudRateList.Items.Add("9600")                         '
        Camset.CamsetBaudRateList.SelectedItem = "9600"                     '
        PresetsTours.PlayTourButton.Enabled = False                         'Disable Pattern Tour Options
        PresetsTours.PatternTourNumberText.Enabled = False                  '
        MicSettings.MicProtocolList.Enabled = False                         'Disable Comms Protocol option
        AuxQuickStart.AuxValueText.Enabled = True                           'Enable type in aux buttons
        AuxQuickStart.AuxOnButton.Enabled = True                            'Aux on and off buttons
        AuxQuickStart.AuxOffButton.Enabled = True                           '
        SettingsCamera.ApplyLensRecalButton.Enabled = False                 'Disable Lens Recalibration Option
        SettingsCamera.LensRecalPeriodText.Enabled = False                  '
        SettingsCamera.LensRecalInactivityText.Enabled = False             '
        SettingsCamera.RecalibrateNowButton.Enabled = False                  '
        SettingsControl.PanReverseOffRadio.Enabled = True                    'Enable Pan Reverse Options
        SettingsControl.PanReverseOnRadio.Enabled = True                    '
        SettingsControl.PanReverseOnRadio.Text = "On"
        SettingsControl.PanReverseOffRadio.Visible = True
        SettingsControl.TiltReverseOffRadio.Enabled = True
        SettingsControl.TiltReverseOffRadio.Visible = True                   'Enable Tilt Reverse Options
        SettingsControl.TiltReverseOnRadio.Enabled = True                   '
        SettingsControl.TiltReverseOnRadio.Text = "On"
        SettingsIRLowlight.AutoLowlightOffRadio.Enabled = False             'Disable Auto Lowlight option
        SettingsIRLowlight.AutoLowlightOnRadio.Enabled = False              '
        SettingsControl.ImageFlipOffRadio.Enabled = True                    'Enable Image Flip Option
        SettingsControl.ImageFlipOnRadio.Enabled = True                     '
        SettingsControl.ImageFlipOffRadio.Visible = True
        SettingsControl.ImageFlipOnRadio.Text = "On"
        SettingsControl.WashwipeOffRadio.Enabled = True                     'Enable Washwipe Option
        SettingsControl.WashwipeOnRadio.Enabled = True                      '
        SettingsAlarm.AutoAlarmOffRadio.Enabled = True                      'Enable Auto Alarm Option
        SettingsAlarm.AutoAlarmOnRadio.Enabled = True                       '
        SettingsCamera.DigitalZoomOffRadio.Enabled = False                  'Disable Digital Zoom Option
        SettingsCamera.DigitalZoomOnRadio.Enabled = False                   '
        SettingsAlarm.MultiAlarmOffRadio.Enabled = True                     'Enable Multialarm Option
        SettingsAlarm.MultiAlarmOnRadio.Enabled = True                      '
        SettingsControl.AutoFlipOffRadio.Enabled = False                    'Disable Auto Flip Option
        SettingsControl.AutoFlipOnRadio.Enabled = False                     '
        SettingsControl.EFlipOffRadio.Enabled = False                       'disable Eflip option
        SettingsControl.EFlipOnRadio.Enabled = False                        '
        SettingsIRLowlight.PhotocellIROffRadio.Enabled = True               'Enable Lowlight Option
        SettingsIRLowlight.PhotocellIROnRadio.Enabled = True                '
        SettingsIRLowlight.AutoIROffRadio.Enabled = True                    'Enable IR Mode
        SettingsIRLowlight.AutoIROnRadio.Enabled = True                     '
        SettingsCamera.CameraPowerOffRadio.Enabled = True                   'Enable Camera Power
        SettingsCamera.CameraPowerOnRadio.Enabled = True                    '
        SettingsIRLowlight.MaxGainList.Enabled = False                      'Disable Manual Iris Options
        SettingsIRLowlight.MinShutterList.Enabled = False                   '
        DefaultLoader.LoadFactoryDefaults.Enabled = False                   'Disable The Load Factory Defaults Option
        SettingsControl.FindEndStopsButton.Enabled = True                   'Enable Find Endstops
        SettingsAlarm.LearnAlarmPosButton.Enabled = True                    'Enable Alarm Positions
        SettingsControl.LearnWashPosButton.Enabled = True                   '
        ' Positions 1 to 8 are enabled and 9 to 12 disabled, matching the presets 35 to 42 that
        ' LearnMultiAlarmPos uses.
        SettingsAlarm.MultiAlarmPos2.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos1.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos3.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos4.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos5.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos6.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos12.Enabled = False                       '
        SettingsAlarm.MultiAlarmPos7.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos11.Enabled = False                       '
        SettingsAlarm.MultiAlarmPos8.Enabled = True                         '
        SettingsAlarm.MultiAlarmPos10.Enabled = False                       '
        SettingsAlarm.MultiAlarmPos9.Enabled = False                        '
        SettingsAlarm.SetAlarmRelaysButton.Enabled = True                   'Enable Alarm Relays
        SettingsAlarm.ReArm60Radio.Enabled = True                           '
        SettingsAlarm.ReArm10Radio.Enabled = True                           '
        SettingsAlarm.ReArm5Radio.Enabled = True                            '
        SettingsAlarm.ReArm1Radio.Enabled = True                            '
        SettingsAlarm.Relay2NormClosedRadio.Enabled = True                  '
        SettingsAlarm.Relay2NormOpenRadio.Enabled = True                    '
        SettingsAlarm.Relay1NormClosedRadio.Enabled = True                  '
        SettingsAlarm.Relay1NormOpenRadio.Enabled = True                    '
        SettingsAlarm.Relay2Alarms1to8Radio.Enabled = True                  '
        SettingsAlarm.Relay2Alarms5to8Radio.Enabled = True                  '
        SettingsAlarm.Relay1Alarms1to8Radio.Enabled = True                  '
        SettingsAlarm.Relay1Alarms1to4Radio.Enabled = True                  '
        SettingsControl.AutoHomeOffRadio.Enabled = True                     'Enable Auto Home
        SettingsControl.HomeToTourRadio.Enabled = True                      '
        SettingsControl.HomeToPatternRadio.Enabled = False                  '
        SettingsControl.HomeToPresetRadio.Enabled = True                    '
        SettingsControl.SetHomeTimeButton.Enabled = True                    '
        SettingsControl.HomeSecondsText.Enabled = True                      '
        SettingsControl.HomeMinutesText.Enabled = True
        DefaultLoader.GetMicSettings.Enabled = False
        DefaultLoader.SetCurrentSettingsToMicButton.Enabled = True          'Enable the set current settings to button
        DefaultLoader.LoadDefaultsFromFileButton.Enabled = True             'Enable Load file option
        DefaultLoader.SaveDefaultsButton.Enabled = True                     '
        DefaultLoader.SetCurrentSettingsToMultipleMICsButton.Enabled = True 'Enable Set current settings to multiple option
        SettingsControl.LearnHomePositionButton.Enabled = True              'Enable learn home position
        SettingsIRLowlight.IRIlluminationOnRadio.Enabled = True             'Enable IR Illuminator option
        SettingsIRLowlight.IRIlluminationOffRadio.Enabled = True            '
        MotorTestMain.MotorTestClearButton.Enabled = True                   'Enable motor testing options
        MotorTestPTZ.MotorTestGoPreset2Button.Enabled = True                '
        MotorTestPTZ.MotorTestGoPreset1Button.Enabled = True                '
        MotorTestPTZ.LatchPTZCheckbox.Enabled = True                        '
        MotorTestMain.PSULevelLabel.Enabled = True                          '
        ' These two radios choose the PSU voltage factor applied in PotTest.
        MotorTestSettings.MotorTest6EControlCardRadio.Enabled = True        '
        MotorTestSettings.MotorTest6ControlCardRadio.Enabled = True         '
        MotorTestPTZ.MotorTestPreset2Button.Enabled = True                  '
        MotorTestPTZ.MotorTestPreset1Button.Enabled = True                  '
        MotorTestPTZ.MotorTestUpButton.Enabled = True                       '
        MotorTestPTZ.MotorTestSpeedTrackBar.Enabled = True                  '
        MotorTestPTZ.MotorTestStopButton.Enabled = True                     '
        MotorTestPTZ.MotorTestDownButton.Enabled = True                     '
        MotorTestPTZ.MotorTestRightButton.Enabled = True                    '
        MotorTestPTZ.MotorTestLeftButton.Enabled = True                     '
        MotorTestMain.MotorTestStopTestButton.Enabled = True                '
        MotorTestMain.MotorTestStartButton.Enabled = True                   '
        MotorTestMain.MotorTestSaveData.Enabled = True                      '
        MotorTestMain.MotorTestResetMeasurementsButton.Enabled = True       '
        MotorTestSettings.MotorTestTracesCheckAverageTiltPWM.Enabled = True '
        MotorTestSettings.MotorTestTracesCheckAveragePanPWM.Enabled = True  '
        MotorTestSettings.MotorTestTracesCheckMaxPanPWM.Enabled = True      '
        MotorTestSettings.MotorTestTracesCheckMaxTiltPWM.Enabled = True     '
        MotorTestSettings.MotorTestTracesCheckMinPanPWM.Enabled = True      '
        MotorTestSettings.MotorTestTracesCheckMinTiltPWM.Enabled = True     '
        MotorTestSettings.MotorTestTracesCheckPanPosition.Enabled = True    '
        MotorTestSettings.MotorTestTracesCheckPanPWM.Enabled = True         '
        MotorTestSettings.MotorTestTracesCheckPSULevel.Enabled = True       '
        MotorTestSettings.MotorTestTracesCheckTiltPosition.Enabled = True   '
        MotorTestSettings.MotorTestTracesCheckTiltPWM.Enabled = True        '
        ' Selects automatic mode as well as enabling it.
        RotationAnalyser.TestModeAutoRadio.Checked = True                   'Enable Rotation Testing
        RotationAnalyser.TestModeAutoRadio.Enabled = True                   '
        RotationAnalyser.TestModeManualRadio.Enabled = True                 '
        RotationAnalyser.RotationAnalyserStart.Enabled = True               '
        RotationAnalyser.RotationAnalyserStop.Enabled = True                '
        SettingsCaptions.ToggleCaptionModeButton.Enabled = False            'Disable Captions
        SettingsCaptions.SetPresetCapButton.Enabled = False                 '
        SettingsCaptions.PresetCaptionNoText.Enabled = False                '
        SettingsCaptions.SetAllPresetCapButton.Enabled = False              '
        SettingsCaptions.ClearAllPresetCapButton.Enabled = False            '
        SettingsCaptions.SetSectorInfoButton.Enabled = False                '
        SettingsCaptions.SectorEndText.Enabled = False                      '
        SettingsCaptions.SectorStartText.Enabled = False                    '
        SettingsCaptions.SectorNoText.Enabled = False                       '
        SettingsCaptions.SectorCaptionsBasicSetup.Enabled = False           '
        SettingsCaptions.ToggleCaptionsButton.Enabled = False               '
        ' SetCaptions reads the colour and location radios enabled below; the preset and sector
        ' caption controls above stay disabled.
        SettingsCaptions.SetDefaultCapButton.Enabled = True                 'Enable Captions
        SettingsCaptions.CaptionColourBlueRadio.Enabled = True             '
        SettingsCaptions.CaptionColourGreenRadio.Enabled = True            '
        SettingsCaptions.CaptionColourCyanRadio.Enabled = True             '
        SettingsCaptions.CaptionColourRedRadio.Enabled = True              '
        SettingsCaptions.CaptionColourPurpleRadio.Enabled = True        '
        SettingsCaptions.CaptionColourYellowRadio.Enabled = True        '
        SettingsCaptions.CaptionColourWhiteRadio.Enabled = True        '
        SettingsCaptions.CaptionLocationBottomRightRadio.Enabled = True     '
        SettingsCaptions.CaptionLocationBottomMiddleRadio.Enabled = True    '
        SettingsCaptions.CaptionLocationBottomLeftRadio.Enabled = True      '
        SettingsCaptions.CaptionLocationCentreRightRadio.Enabled = True     '
        SettingsCaptions.CaptionLocationCentreMiddleRadio.Enabled = True    '
        SettingsCaptions.CaptionLocationCentreLeftRadio.Enabled = True      '
        SettingsCaptions.CaptionLocationTopRightRadio.Enabled = True        '
        SettingsCaptions.CaptionLocationTopMiddleRadio.Enabled = True       '
        SettingsCaptions.CaptionLocationTopLeftRadio.Enabled = True         '
        SettingsCaptions.CaptionText.Enabled = True                         '
        Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = True    'Enable Privacy3 Calibration
        Privacy3Calibration.PrivacyBasicCalEighteenPALButton.Enabled = True
        Privacy3Calibration.PrivacyBasicCalThirtySixNTSCButton.Enabled = True
        Privacy3Calibration.PrivacyBasicCalThirtySixPALButton.Enabled = True
        Privacy3Calibration.PrivacyLegacyBasicCalibrationButton.Enabled = True
        SettingsPrivacy.PrivacySaveButton.Enabled = True                    '
        PrivacyDirectCommands.PrivacySendCommandButton.Enabled = True       '
        PrivacyDirectCommands.PrivacyCommandByte2Text.Enabled = True        '
        PrivacyDirectCommands.PrivacyCommandByte1Text.Enabled = True        '
        Privacy3Calibration.PrivacyZoomAlignDownButton.Enabled = True       '
        Privacy3Calibration.PrivacyZoomAlignRightButton.Enabled = True      '
        Privacy3Calibration.PrivacyZoomAlignLeftButton.Enabled = True       '
        Privacy3Calibration.PrivacyZoomAlignUpButton.Enabled = True         '
        SettingsPrivacy.PrivacyInvertedIRRadioButton.Enabled = True         'Enable View // Orientation options
        SettingsPrivacy.PrivacyInvertedRadioButton.Enabled = True           '
        SettingsPrivacy.PrivacyCantedRadioButton.Enabled = True             '
        SettingsPrivacy.PrivacyUprightRadioButton.Enabled = True            '
        Privacy3Calibration.PrivacyBasicCalEighteenNTSCButton.Enabled = True'Enable the Privacy Zone calibration options
        SettingsPrivacy.PrivacyMasksOnButton.Enabled = True                 '
        SettingsPrivacy.PrivacySetMaskTypeButton.Enabled = True              '
        SettingsPrivacy.PrivacyHideMaskStyleButton.Enabled = True           '
        SettingsPrivacy.PrivacySetCrossHairButton.Enabled = True            '
        SettingsPrivacy.PrivacyMasksOffButton.Enabled = True                '
        SettingsPrivacy.PrivacyShowMaskStyleButton.Enabled = True           '
        SettingsPrivacy.PrivacyMaskWholeButton.Enabled = True               '
        SettingsPrivacy.PrivacyClearPixelButton.Enabled = True              '
        SettingsPrivacy.PrivacyClearWholeButton.Enabled = True              '
        SettingsPrivacy.PrivacySetPixelButton.Enabled = True                '
        SettingsPrivacy.PrivacyCrosshairOnButton.Enabled = True             '
        SettingsPrivacy.PrivacyCrosshairOffButton.Enabled = True            '
        Privacy3Calibration.PrivacyVerticalBendLessButton.Enabled = True    '
        Privacy3Calibration.PrivacyVerticalBendMoreButton.Enabled = True    '
        Privacy3Calibration.PrivacyPanSpeedFasterButton.Enabled = True      '
        Privacy3Calibration.PrivacyPanSpeedSlowerButton.Enabled = True      '
        Privacy3Calibration.PrivacyLoadFactoryDefaultsButton.Enabled = True '
        Privacy4Calibration.Privacy4CalibrationButton.Enabled = False       'Diable Privacy 4 Options
        SettingsPrivacy.Privacy4EraseAllMasksButton.Enabled = False         '
        PrivacyDirectCommands.Privacy4ExtendedCommandButton.Enabled = False '
        PrivacyDirectCommands.Privacy4ExtendedCommandByte1Text.Enabled = False'
        PrivacyDirectCommands.Privacy4ExtendedCommandByte2Text.Enabled = False'
        PrivacyDirectCommands.Privacy4ExtendedCommandByte3Text.Enabled = False'
        PrivacyDirectCommands.Privacy4ExtendedCommandByte4Text.Enabled = False'
        PrivacyDirectCommands.Privacy4GeneralCommandButton.Enabled = False  '
        PrivacyDirectCommands.Privacy4GeneralCommandByte1Text.Enabled = False'
        PrivacyDirectCommands.Privacy4GeneralCommandByte2Text.Enabled = False'
        SettingsPrivacy.Privacy4PanOffsetLeftLSBButton.Enabled = False      '
        SettingsPrivacy.Privacy4PanOffsetLeftMSBButton.Enabled = False      '
        SettingsPrivacy.Privacy4PanOffsetRightLSBButton.Enabled = False     '
        SettingsPrivacy.Privacy4PanOffsetRightMSBButton.Enabled = False     '
        Privacy4Calibration.Privacy4ParameterCalibrationButton.Enabled = False'
        Privacy4Calibration.Privacy4ParameterCalibrationDownLargeButton.Enabled = False'
        Privacy4Calibration.Privacy4ParameterCalibrationDownSmallButton.Enabled = False'
        Privacy4Calibration.Privacy4ParameterCalibrationUpLargeButton.Enabled = False'
        Privacy4Calibration.Privacy4ParameterCalibrationUpSmallButton.Enabled = False'
        Privacy4Calibration.Privacy4ParameterCalibrationValueByte1Text.Enabled = False'
        Privacy4Calibration.Privacy4ParameterCalibrationValueByte2Text.Enabled = False'
        Privacy4Calibration.Privacy4ParameterCallibrationSettingCombo.Enabled = False'
        SettingsPrivacy.PrivacyDownloadMaskDataButton.Enabled = False       '
        SettingsPrivacy.PrivacyUploadMaskDataButton.Enabled = False         '
        SettingsPrivacy.PrivacyZoneCopierProgressBar.Enabled = False        '
        CommsTesting.CancelCommsTestButton.Enabled = False                  'Disable Comms Testing Options
        CommsTesting.CommsTestResults2Text.Enabled = False                  '
        CommsTesting.DetectAllMicsButton.Enabled = False                    '
        CommsTesting.CommsTestResultsText.Enabled = False                   '
        CommsTesting.CommsTestButton.Enabled = False                        '
        CommsTesting.AlarmCommsTestRadio.Enabled = False                    '
        CommsTesting.CamCommsTestRadio.Enabled = False                      '
        CommsTesting.MicCommsTestRadio.Enabled = False                      '
        CommsTesting.CommsTestRepsText.Enabled = False                      '
        DataMonitor.TimeStampCheck.Enabled = True                           'Enable Comms Monitoring Options
        DataMonitor.DisplayASCIICheck.Enabled = True                        '
        DataMonitor.CommsTimeCheck.Enabled = True                           '
        DataMonitor.ClearCommsButton.Enabled = True                         '
        DataMonitor.SaveCommsButton.Enabled = True                          '
        DataMonitor.LogCommsCheck.Enabled = True
        DataMonitor.LineBreakAfterCharacterText.Enabled = True              '
        DataMonitor.LineBreakBeforeCharacterText.Enabled = True            '
        DirectCommand.SendDirectCommandButton.Enabled = True                'Enable Direct Commands
        DirectCommand.DirectCommandtext.Enabled = True                      '
        ' The timer and temperature boxes enabled below are filled by GetTimers and
        ' GetTempHumidity.
        TemperatureTimers.ClearStatsButton.Enabled = True                   'Enable Temp Humidity and timer readings
        SettingsSerialNumber.ReadSerialNoButton.Enabled = False             'Disable Serial Number Reading
        SettingsSerialNumber.ApplySerialNoButton.Enabled = False            '
        SettingsSerialNumber.SerialNoText.Enabled = False                   '
        EEPROMCopier.UploadEEPROMButton.Enabled = False                     'Disable EEPROM Copier Settings
        EEPROMCopier.DownloadEEPROMButton.Enabled = False                   '
        TemperatureTimers.IRS.Enabled = True                            'Enable Timer Display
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
        TemperatureTimers.MaxHumidityLabel.Enabled = True                   'Enable Temperature and humidity
        TemperatureTimers.MinHumidityLabel.Enabled = True
        TemperatureTimers.CurrentHumidityLabel.Enabled = True
        TemperatureTimers.MaxTempLabel.Enabled = True
        TemperatureTimers.MinTempLabel.Enabled = True
        TemperatureTimers.CurrentTempLabel.Enabled = True
        TemperatureTimers.GetTemperatureButton.Enabled = True
        ReMapPelcoAux.ReMapAuxDefaultButton.Enabled = False                 'Disable Remap Aux
        ReMapPelcoAux.ReMapAuxSetButton.Enabled = False                     '
        ReMapPelcoAux.ReMapAuxFunctionList.Enabled = False                  '
        ReMapPelcoAux.ReMapAuxNumberList.Enabled = False                    '
        BrushedMotorParams.BrushedParamsStallRadio.Enabled = True           'Enable Brushed Motor Params
        BrushedMotorParams.BrushedParamsMinPresetRadio.Enabled = True       '
        BrushedMotorParams.BrushedParamsMinManualRadio.Enabled = True       '
        BrushedMotorParams.BrushedParamsMaxSpeedRadio.Enabled = True        '
        BrushedMotorParams.BrushedParamsDefaultButton.Enabled = True        '
        BrushedMotorParams.BrushedParamsSetButton.Enabled = True            '
        BrushedMotorParams.BrushedParamsValueText.Enabled = True            '
        ' All thermal controls are disabled for this model.
        SettingsThermal.ThermalBrightnessButton.Enabled = False             'Disable Thermal Options
        SettingsThermal.ThermalBrightnessText.Enabled = False               '
        SettingsThermal.ThermalContrastButton.Enabled = False               '
        SettingsThermal.ThermalContrastText.Enabled = False                 '
        SettingsThermal.ThermalAGCLogarithmicRadio.Enabled = False          '
        SettingsThermal.ThermalAGCLinearRadio.Enabled = False               '
        SettingsThermal.ThermalAGCManualRadio.Enabled = False               '
        SettingsThermal.ThermalAGCAutoBrightRadio.Enabled = False           '
        SettingsThermal.ThermalAGCOnceBrightRadio.Enabled = False           '
        SettingsThermal.ThermalAGCHistogramRadio.Enabled = False            '
        SettingsThermal.ThermalColourIceFireRadio.Enabled = False           '
        SettingsThermal.ThermalColourColour2Radio.Enabled = False           '
        SettingsThermal.ThermalColourColour1Radio.Enabled = False           '
        SettingsThermal.ThermalColourSepiaRadio.Enabled = False             '
        SettingsThermal.ThermalColourIronBow2Radio.Enabled = False          '
        SettingsThermal.ThermalColourIronBow1Radio.Enabled = False          '
        SettingsThermal.ThermalColourGlowBowRadio.Enabled = False           '
        SettingsThermal.ThermalColourRainbowRadio.Enabled = False           '
        SettingsThermal.ThermalColourFusionRadio.Enabled = False            '
        SettingsThermal.ThermalColourBlackHotRadio.Enabled = False          '
        SettingsThermal.ThermalColourWhiteHotRadio.Enabled = False          '
        SettingsThermal.ThermalCloseShutterRadio.Enabled = False            '
        SettingsThermal.ThermalOpenShutterRadio.Enabled = False            '
        SettingsThermal.ThermalGainModeHighRadio.Enabled = False            '
        SettingsThermal.ThermalGainModeLowRadio.Enabled = False            '
        SettingsThermal.ThermalGainModeAutoRadio.Enabled = False            '
        SettingsThermal.ThermalImageFlipOffRadio.Enabled = False            '
        SettingsThermal.ThermalImageFlipOnRadio.Enabled = False            '
        SettingsThermal.ThermalPerformManualFFCButton.Enabled = False      '
        SettingsSonySet.SonySetCommand1List.Enabled = False       'Disable Sony Settings
        SettingsSonySet.SonySetValue6Text.Enabled = False         '
        SettingsSonySet.SonySetValue7Text.Enabled = False         '
        SettingsSonySet.SonySetValue5Text.Enabled = False         '
        SettingsSonySet.SonySetValue8Text.Enabled = False         '
        SettingsSonySet.SonySetValue4Text.Enabled = False         '
        SettingsSonySet.SonySetValue9Text.Enabled = False         '
        SettingsSonySet.SonySetValue3Text.Enabled = False         '
        SettingsSonySet.SonySetValue10Text.Enabled = False        '
        SettingsSonySet.SonySetValue2Text.Enabled = False         '
        SettingsSonySet.SonySetOption7List.Enabled = False        '
        SettingsSonySet.SonySetOption1List.Enabled = False        '
        SettingsSonySet.SonySetValue1Text.Enabled = False         '
        SettingsSonySet.SonySetOption2List.Enabled = False        '
        SettingsSonySet.SonySetOption3List.Enabled = False        '
        SettingsSonySet.SonySetCommand10List.Enabled = False      '
        SettingsSonySet.SonySetOption4List.Enabled = False        '
        SettingsSonySet.SonySetCommand9List.Enabled = False       '
        SettingsSonySet.SonySetOption5List.Enabled = False        '
        SettingsSonySet.SonySetCommand8List.Enabled = False       '
        SettingsSonySet.SonySetOption6List.Enabled = False        '
        SettingsSonySet.SonySetCommand6List.Enabled = False       '
        SettingsSonySet.SonySetOption8List.Enabled = False        '
        SettingsSonySet.SonySetCommand5List.Enabled = False       '
        SettingsSonySet.SonySetOption9List.Enabled = False        '
        SettingsSonySet.SonySetCommand4List.Enabled = False       '
        SettingsSonySet.SonySetOption10List.Enabled = False       '
        SettingsSonySet.SonySetCommand3List.Enabled = False       '
        SettingsSonySet.SonySetCommand2List.Enabled = False       '
        SettingsSonySet.ClearSonySetTableButton.Enabled = False   '
        SettingsSonySet.SonySetCommand7List.Enabled = False       '
        SettingsSonySet.SaveSonySetFileButton.Enabled = False     '
        SettingsSonySet.SonySetPresetNumberList.Enabled = False   '
        SettingsSonySet.LoadSonySetFileButton.Enabled = False     '
        SettingsSonySet.CallSonySetPresetButton.Enabled = False   '
        SettingsSonySet.SetSonySetToMicButton.Enabled = False     '
        SettingsSonySet.GetSonySetFromMicButton.Enabled = False  'Disable get set from mic
        ' Restored only after every control has been set.
        Camset.EnableListChanges = True                         'Enable list changes now MIC Selected
    End Sub

    Public Sub GetMicStatus() Implements Control.GetMicStatus
    End Sub

    ''' <summary>
    ''' Sends aux 22 on, then aux 27 on. SetAutoHomeTour sends 27 off instead, and AutoHomeOff
    ''' switches only 22 off, leaving 27 as it was.
    ''' </summary>
    Public Sub SetAutoHomePreset() Implements Control.SetAutoHomePreset
        SetAux(Aux_AutoHome, True)
        SetAux(Aux_Home_To_Preset, True)
    End Sub

    Public Sub SetAutoHomeTour() Implements Control.SetAutoHomeTour
        SetAux(Aux_AutoHome, True)
        SetAux(Aux_Home_To_Preset, False)
    End Sub

    Public Sub SetAutoHomePattern() Implements Control.SetAutoHomePattern
    End Sub

    Public Sub AutoHomeOff() Implements Control.AutoHomeOff
        SetAux(Aux_AutoHome, False)
    End Sub

    ''' <summary>
    ''' Sends the time in tens of seconds: 125 s gives 12, sent as "$", 12, 0. Under 10 s nothing is
    ''' sent, and any remainder below ten seconds is dropped.
    ''' </summary>
    Public Sub SetAutoHomeTime(ByVal Seconds As Integer) Implements Control.SetAutoHomeTime
        If Seconds \ 10 > 0 Then
            Data = "$" & Chr(Seconds \ 10) & Chr(0)
            Send(Data)
        End If
    End Sub

    Public Sub ReMapAux(ByVal AuxNumber As Integer, ByVal AuxFunction As Integer) Implements Control.ReMapAux
    End Sub

    Public Sub SendSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer, ByVal CommandData As String) Implements Control.SendSonySetCommand
    End Sub

    Public Function ReadSonySetCommand(ByVal PresetNumber As Integer, ByVal CommandNumber As Integer) As String Implements Control.ReadSonySetCommand
        Dim CommandData As String = Nothing
        Return CommandData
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
        SetAux(Aux_IR_Illumination, True)
    End Sub

    Public Sub IRIlluminationOff() Implements Control.IRIlluminationOff
        SetAux(Aux_IR_Illumination, False)
    End Sub

    ''' <summary>
    ''' Each orientation sends two privacy commands, one with first byte &amp;H50 and one with first
    ''' byte &amp;H8, for the old and new view-orientation forms named in the comments.
    ''' </summary>
    Public Sub PrivacyConfigurationUpright() Implements Control.PrivacyConfigurationUpright
        PrivacyCommand(&H50, 1)             'Old Version of view orientation
        PrivacyCommand(&H8, 7)              'New version of view orientation
    End Sub

    Public Sub PrivacyConfigurationCanted() Implements Control.PrivacyConfigurationCanted
        PrivacyCommand(&H50, 3)             'Old Version of view orientation
        PrivacyCommand(&H8, 7)              'New version of view orientation
    End Sub

    Public Sub PrivacyConfigurationInverted() Implements Control.PrivacyConfigurationInverted
        PrivacyCommand(&H50, 2)             'Old Version of view orientation
        PrivacyCommand(&H8, 6)              'New version of view orientation
    End Sub

    Public Sub PrivacyConfigurationInvertedIR() Implements Control.PrivacyConfigurationInvertedIR
        PrivacyCommand(&H50, 3)             'Old Version of view orientation
        PrivacyCommand(&H8, 7)              'New version of view orientation
    End Sub

    Public Sub EFlipOn() Implements Control.EFlipOn
    End Sub

    Public Sub EFlipOff() Implements Control.EFlipOff
    End Sub

    Public Sub AuxCommand(ByVal Aux As Integer, ByVal AuxState As Boolean) Implements Control.AuxCommand
        ' Passes any aux number straight to SetAux, including values of 128 and above, which
        ' SetAux splits into two bytes.
        SetAux(Aux, AuxState)
    End Sub

    Public Sub BrushedMotorParameter(ByVal MotorParameter As Integer, ByVal Value As Integer) Implements Control.BrushedMotorParameter
        ' Sends a space character, the parameter number and the value, each as one byte, after a
        ' 50 ms pause.
        Data = " " & Chr(MotorParameter) & Chr(Value)
        Camset.Delay(50)
        Send(Data)
    End Sub

    Public Sub ChangeSite(ByVal NewSite As Integer) Implements Control.ChangeSite
    End Sub

End Class
End Module
