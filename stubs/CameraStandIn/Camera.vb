' STAND-IN: one pan/tilt/zoom camera (MIC) that speaks the FV protocol (the frames of the
' FV_MIC_400, FV_MIC_412 and FV_MIC_500 classes), with its boot loader and setup menu. Settings,
' serial number, presets, tours, Sony set slots and privacy zones live in ONE memory image (the
' "EEPROM"): every command that sets something writes its bytes there, every read answers from
' there, and the EEPROM commands read and write the same bytes. Pan, tilt, zoom and focus move in
' time as the commands say, the motor readings follow the motion and the usage timers count.
Module Camera

    ' Layout of the memory image (the stand-in's own, not the camera's real map). Words are
    ' big-endian.
    Private Const StatusAt As Integer = &H0      ' the 11 bytes of the "]" reply, see below
    Private Const AddressAt As Integer = &HB     ' camera address, 1 to 254
    Private Const ZoneCountAt As Integer = &HC   ' privacy zones stored
    Private Const SerialAt As Integer = &H10     ' serial number, ASCII digits, 0 after the last
    Private Const SerialSize As Integer = 19
    Private Const ReadingsAt As Integer = &H30   ' max and min temperature, max and min humidity
    Private Const TimersAt As Integer = &H40     ' 7 timers of 4 bytes, seconds
    Private Const PresetsAt As Integer = &H80    ' presets 1 to 64: pan, tilt, zoom words; FFFF unset
    Private Const SonySetAt As Integer = &H200   ' 10 presets of 10 commands of 7 bytes
    Private Const ZonesAt As Integer = &H500     ' 16 privacy zones of 8 words
    Private Const ToursAt As Integer = &H600     ' tours 1 to 6: dwell seconds, then 64 preset numbers
    Private Const ImageSize As Integer = &H800

    ' The status bytes: three flag bytes, one spare, shutter, gain, relays, lens recalibration
    ' inactivity and period, auto home time (word)
    Private Const Flags1 As Integer = StatusAt
    Private Const Flags2 As Integer = StatusAt + 1
    Private Const Flags3 As Integer = StatusAt + 2
    Private Const StatusSize As Integer = 11

    Private Const MaxPosition As Integer = 4095
    ' Counts per second at speed byte 1, for pan and tilt; a preset move goes at full speed
    Private Const CountsPerSpeed As Integer = 2
    Private Const Version As String = "STANDIN1.0"
    ' Without a command for this long the boot loader starts the firmware
    Private Const LoaderTimeout As Integer = 30000

    ' The alarm inputs that are on, bit 0 for input 1 (wired, not stored in the image)
    Public Alarms As Integer

    Private Image(ImageSize - 1) As Byte
    ' The setup menu's working copy of the image
    Private Ram() As Byte
    Private Gate As New Object
    Private Clock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    Private Ticker As Threading.Timer
    Private LastTick As Long

    ' Positions 0 to 4095. A target of -1 means none; while one is set the axis goes there.
    Private Pan, Tilt, Zoom, Focus As Double
    Private PanTarget, TiltTarget, ZoomTarget As Integer
    ' Counts per second of the last tick, signed
    Private PanRate, TiltRate As Double
    ' The last manual control ("G") frame: motion, options and lens bytes, pan and tilt speed
    Private Motion, Options, Lens, PanSpeed, TiltSpeed As Integer

    Private SelectedTour As Integer = 1
    Private OnTour As Boolean
    Private TourStep As Integer
    Private DwellUntil As Long

    ' Milliseconds counted towards each timer but not yet a whole second
    Private TimerRest(6) As Long

    Private LoaderActive As Boolean
    Private LoaderCodeAccepted As Boolean
    Private LoaderLastLine As Long
    Private SecurityCode As String = ""
    Private RecordsStored As Integer
    Private FirmwareHeader As String = ""

    ''' <summary>
    ''' Makes a factory-fresh camera at the given address and starts its clock.
    ''' </summary>
    Public Sub Start(ByVal CameraAddress As Integer)

        Fill(0, ImageSize, &HFF)
        Image(AddressAt) = CameraAddress
        PutText(SerialAt, "1234567890123456789", SerialSize)
        Fill(TimersAt, 28, 0)
        PutWord(ReadingsAt, 0)
        PutWord(ReadingsAt + 2, &HFFFF)
        PutWord(ReadingsAt + 4, 0)
        PutWord(ReadingsAt + 6, &HFFFF)
        FactoryDefaults()
        Ram = Image.Clone()

        PanTarget = -1
        TiltTarget = -1
        ZoomTarget = -1
        Pan = 2048
        Tilt = 2048
        Ticker = New Threading.Timer(AddressOf Tick, Nothing, 100, 100)

    End Sub

    Public Function Address() As Integer
        Return Image(AddressAt)
    End Function

    ''' <summary>
    ''' Settings back to their defaults; address, serial number, readings and timers stay.
    ''' </summary>
    Private Sub FactoryDefaults()

        ' Auto iris and auto focus on, camera power on, shutter and gain at their first setting
        Image(Flags1) = 3
        Image(Flags2) = 4
        Fill(Flags3, StatusSize - 2, 0)
        Image(StatusAt + 4) = 2
        Image(StatusAt + 5) = 2
        Image(ZoneCountAt) = 0
        Fill(PresetsAt, 64 * 6, &HFF)
        Fill(SonySetAt, 100 * 7, &HFF)
        ' Privacy zones and tours
        Fill(ZonesAt, 16 * 16 + 6 * 65, 0)

    End Sub

    ''' <summary>
    ''' Handles one complete frame (LF, address, length, direction, command, checksum) and returns
    ''' what the camera sends back: a reply frame, boot text, both, or nothing.
    ''' </summary>
    Public Function HandleFrame(ByVal Frame As String) As String
        Dim Check As Integer
        Dim Index As Integer

        For Index = 1 To Len(Frame) - 1
            Check = Check Xor AscW(Mid(Frame, Index, 1))
        Next
        If ((Check + 128) And 255) <> AscW(Right(Frame, 1)) Then Return ""

        SyncLock Gate
            HandleFrame = LeaveIdleLoader()
            ' The boot loader does not speak the protocol, and other addresses are not ours.
            If LoaderActive Or HexValue(Mid(Frame, 2, 2)) <> Image(AddressAt) Then Return HandleFrame
            Console.WriteLine("<- " & Mid(Frame, 2, Len(Frame) - 2))
            Try
                HandleFrame = HandleFrame & Command(Mid(Frame, 6, 1), Mid(Frame, 7, 1), Mid(Frame, 8, Len(Frame) - 8))
            Catch Failure As OverflowException
                ' A value that is not hex (from a custom command): the frame is ignored.
                Console.WriteLine("   ignored: " & Failure.Message)
            End Try
        End SyncLock

    End Function

    ''' <summary>
    ''' Does one command. Direction "2" is the two-wire link, on which the camera cannot answer.
    ''' Commands that the program sends without waiting get no reply, so a late reply can never be
    ''' taken for the answer to the next command.
    ''' </summary>
    Private Function Command(ByVal Direction As String, ByVal Letter As String, ByVal Args As String) As String
        Dim Data As String = Nothing
        Dim Value As Integer
        Dim Index As Integer
        Dim BootText As String = ""

        Select Case Letter
            Case "O"
                Data = HexText(Int(Focus), 3) & HexText(Int(Tilt), 3) & HexText(Int(Pan), 3) & HexText(Int(Zoom), 3)

            Case "N"
                StopManual()
                PanTarget = HexValue(Mid(Args, 1, 3))
                TiltTarget = HexValue(Mid(Args, 4, 3))
                ZoomTarget = HexValue(Mid(Args, 7, 3))
                Data = ""

            Case "t"
                ' The pots read where the motors are now, not where the last tick left them.
                Tick(Nothing)
                Data = "0000" & MotorReading(PanRate) & HexText(Int(Pan), 4) & "0000" & MotorReading(TiltRate) & HexText(Int(Tilt), 4) & HexText(Supply(), 4)

            Case "G"
                ManualControl(Args)
                Data = ""

            Case "H"
                ' Ten characters the program does not read, then the alarm inputs
                Data = "0000000000" & HexText(Alarms, 2)

            Case "Y"
                Data = Version

            Case "M"
                Data = ""
                If HexValue(Args) = 99 Then BootText = Boot()
                LearnPreset(HexValue(Args))

            Case "L"
                Data = ""
                Value = HexValue(Args)
                If Value >= 1 And Value <= 64 Then
                    StopManual()
                    GotoPreset(Value)
                ElseIf Value = 86 Then
                    BootText = SelfTest()
                ElseIf Value >= 240 And Value <= 249 Then
                    Console.WriteLine("Sony set preset " & (Value - 239) & " called")
                End If

            Case "~"
                Value = HexValue(Args)
                Select Case Value
                    Case 0 To 5
                        Data = HexText(Reading(Value), 4)
                    Case 6
                        ClearStatistics()
                    Case 7 To 13
                        Value = GetLong(TimersAt + (Value - 7) * 4)
                        Data = HexText(Value \ 86400, 4) & HexText((Value \ 3600) Mod 24, 2) & HexText((Value \ 60) Mod 60, 2) & HexText(Value Mod 60, 2)
                End Select

            Case "["
                If Left(Args, 2) = "00" Then
                    PutBytes(SerialAt, Mid(Args, 3), SerialSize, 0)
                ElseIf Left(Args, 2) = "01" Then
                    Data = ""
                    For Index = SerialAt To SerialAt + SerialSize - 1
                        If Image(Index) = 0 Then Exit For
                        Data = Data & HexText(Image(Index), 2)
                    Next
                End If

            Case "]"
                Data = HexBytes(StatusAt, StatusSize)

            Case "-"
                ' Shutter (01) or gain (02)
                Value = HexValue(Left(Args, 2))
                If Value = 1 Or Value = 2 Then
                    Image(StatusAt + 3 + Value) = HexValue(Mid(Args, 3, 2))
                    Data = ""
                End If

            Case "u"
                Image(StatusAt + 6) = HexValue(Args)
                Data = ""

            Case "!"
                Image(StatusAt + 7) = HexValue(Left(Args, 2))
                Image(StatusAt + 8) = HexValue(Mid(Args, 3, 2))
                Data = ""

            Case "r"
                ' Camera module commands. Only the lens recalibration is waited for.
                If Args = "8101040002FF" Then Image(Flags2) = Image(Flags2) Or 4
                If Args = "8101040003FF" Then Image(Flags2) = Image(Flags2) And Not 4
                If Args = "8101041901FF" Then Data = ""

            Case "s"
                Value = HexValue(Args)
                If Value = 0 Then Value = SerialAddress()
                If Value >= 1 And Value <= 254 And Value <> Image(AddressAt) Then
                    Image(AddressAt) = Value
                    Data = ""
                End If

            Case "W"
                If Args = "80" Then FactoryDefaults()
                If Args = "80" Or Args = "FF" Then BootText = Boot()

            Case "E"
                Index = SonySlot(Args)
                If Index >= 0 Then Data = HexBytes(Index, 7)

            Case "C"
                Index = SonySlot(Args)
                If Index >= 0 Then PutBytes(Index, Mid(Args, 5), 7, &HFF)
                Data = ""

            Case "^"
                Data = Eeprom(Args)

            Case "I"
                If Left(Args, 2) = "00" Then
                    Data = HexText(Image(ZoneCountAt), 4)
                ElseIf Left(Args, 2) = "01" And HexValue(Mid(Args, 3, 4)) >= 0 And HexValue(Mid(Args, 3, 4)) < 16 Then
                    Data = HexBytes(ZonesAt + HexValue(Mid(Args, 3, 4)) * 16, 16)
                End If

            Case "J"
                If Image(ZoneCountAt) < 16 Then
                    PutBytes(ZonesAt + Image(ZoneCountAt) * 16, Mid(Args, 3), 16, 0)
                    Image(ZoneCountAt) = Image(ZoneCountAt) + 1
                End If
                Data = ""

            Case "F"
                ' General command 0D erases all zones; the other privacy settings are not kept.
                If Left(Args, 4) = "020D" Then
                    Image(ZoneCountAt) = 0
                    Fill(ZonesAt, 16 * 16, 0)
                End If
                Data = ""

            Case "R"
                ' A record of the selected tour: R00, dwell, record number, eight preset numbers
                Value = HexValue(Mid(Args, 5, 2))
                Image(ToursAt + (SelectedTour - 1) * 65) = HexValue(Mid(Args, 3, 2))
                For Index = 0 To 7
                    If Value >= 0 And Value * 8 + Index < 64 Then
                        Image(ToursAt + (SelectedTour - 1) * 65 + 1 + Value * 8 + Index) = HexValue(Mid(Args, 7 + Index * 2, 2))
                    End If
                Next

            Case "T"
                StopManual()
                OnTour = True
                TourStep = -1
                DwellUntil = Clock.ElapsedMilliseconds

            Case "A", "#", "+"
                ' Privacy (400), MIC comms (500) and thermal commands: answered, not kept
                Data = ""
        End Select

        ' Captions (y), caption toggles and baud toggle (q), sectors (B), matrix alarms (l),
        ' brushed motor (:), tours (R, T), statistics clear, serial number set and reboot (W)
        ' get no reply frame.
        If Direction = "2" Then Return ""
        If Data IsNot Nothing Then
            Console.WriteLine("-> " & Letter & Data)
            BootText = Reply(Letter, Data) & BootText
        End If

        Return BootText

    End Function

    ''' <summary>
    ''' A reply frame: LF, address, total length, direction 6, the command letter, the data and the
    ''' checksum (XOR of everything before it, plus 128).
    ''' </summary>
    Private Function Reply(ByVal Letter As String, ByVal Data As String) As String
        Dim Frame As String
        Dim Check As Integer
        Dim Index As Integer

        Frame = ChrW(10) & HexText(Image(AddressAt), 2) & HexText(Len(Data) + 8, 2) & "6" & Letter & Data
        For Index = 1 To Len(Frame)
            Check = Check Xor AscW(Mid(Frame, Index, 1))
        Next

        Return Frame & ChrW((Check + 128) And 255)

    End Function

    ''' <summary>
    ''' Boot text as the camera prints it at start-up, the ID line first.
    ''' </summary>
    Private Function Boot() As String
        Dim Firmware As String = ""

        StopManual()
        Ram = Image.Clone()
        If FirmwareHeader <> "" Then Firmware = "Firmware: " & FirmwareHeader & " (" & RecordsStored & " records)"

        Return TextLines("ID is:" & Image(AddressAt), "Serial no: " & SerialText(Image), "Software: " & Version, Firmware)

    End Function

    ''' <summary>
    ''' The self diagnosis report (preset 86 called), in the boot text form.
    ''' </summary>
    Private Function SelfTest() As String
        Return TextLines("Self test", "Supply " & Format(Supply() / 50, "0.0") & " V", "Temperature " & Format(Reading(0) / 10 - 40, "0.0") & " C", _
            "Pan " & Int(Pan) & " Tilt " & Int(Tilt) & " Zoom " & Int(Zoom))

    End Function

    ''' <summary>
    ''' Text lines as the camera prints them: each begins with LF CR, and a last LF ends the last
    ''' one (empty lines are left out). The CR CR after that last LF starts an empty line, so that
    ''' the LF of the next reply ends it instead of being taken by the program's parser as the
    ''' start of a frame.
    ''' </summary>
    Private Function TextLines(ByVal ParamArray Lines() As String) As String
        Dim Line As String

        TextLines = ""
        For Each Line In Lines
            If Line <> "" Then TextLines = TextLines & vbLf & vbCr & Line
        Next
        Console.WriteLine("-> text: " & Replace(Mid(TextLines, 3), vbLf & vbCr, " | "))

        Return TextLines & vbLf & vbCr & vbCr

    End Function

    ''' <summary>
    ''' "G": motion byte (b0 pan right, b1 pan on, b2 tilt down, b3 tilt on, b4 zoom out, b5 zoom
    ''' on, b6 focus far, b7 focus on), options byte (b0 auto pan, b1 normal zoom speed), lens byte
    ''' (b0 manual focus, b2 manual iris, b3-4 IR, b6 wiper, b7 PTZ scale), pan and tilt speed.
    ''' </summary>
    Private Sub ManualControl(ByVal Args As String)

        Motion = HexValue(Mid(Args, 1, 2))
        Options = HexValue(Mid(Args, 3, 2))
        Lens = HexValue(Mid(Args, 5, 2))
        PanSpeed = HexValue(Mid(Args, 7, 2))
        TiltSpeed = HexValue(Mid(Args, 9, 2))
        PanTarget = -1
        TiltTarget = -1
        ZoomTarget = -1
        OnTour = False

        ' Status bits 0 to 2: auto iris, auto focus, PTZ scale
        Image(Flags1) = Image(Flags1) And &HF8
        If (Lens And 4) = 0 Then Image(Flags1) = Image(Flags1) Or 1
        If (Lens And 1) = 0 Then Image(Flags1) = Image(Flags1) Or 2
        If (Lens And 128) <> 0 Then Image(Flags1) = Image(Flags1) Or 4

    End Sub

    ''' <summary>
    ''' Ends manual motion and any tour, as a preset or position command does.
    ''' </summary>
    Private Sub StopManual()
        Motion = 0
        OnTour = False
    End Sub

    ''' <summary>
    ''' "M": presets 1 to 64 store the current position; higher numbers switch a function.
    ''' </summary>
    Private Sub LearnPreset(ByVal Preset As Integer)

        Select Case Preset
            Case 1 To 64
                PutWord(PresetsAt + (Preset - 1) * 6, Int(Pan))
                PutWord(PresetsAt + (Preset - 1) * 6 + 2, Int(Tilt))
                PutWord(PresetsAt + (Preset - 1) * 6 + 4, Int(Zoom))
            Case 98
                ' Find the end stops: every axis runs to its zero end
                StopManual()
                PanTarget = 0
                TiltTarget = 0
                ZoomTarget = 0
            Case 178, 179
                SetBit(Flags3, 4, Preset = 178)     ' IR illumination
            Case 180, 181
                SetBit(Flags3, 8, Preset = 180)     ' E-flip
            Case 188, 189
                SetBit(Flags1, 32, Preset = 188)    ' image flip
            Case 190, 191
                SetBit(Flags1, 16, Preset = 190)    ' tilt reverse
            Case 192, 193
                SetBit(Flags2, 2, Preset = 192)     ' photocell
            Case 194, 195
                SetBit(Flags1, 8, Preset = 194)     ' pan reverse
            Case 196, 197
                SetBit(Flags2, 32, Preset = 196)    ' auto IR
            Case 204, 205, 206
                ' Auto home to preset 1 or to the tour, or off: flag, then target 1 or 2
                SetBit(Flags2, 128, Preset <> 206)
                If Preset <> 206 Then Image(Flags3) = (Image(Flags3) And &HFC) Or (Preset - 203)
            Case 207, 208
                SetBit(Flags2, 1, Preset = 207)     ' multi alarm
            Case 209, 210
                SetBit(Flags2, 8, Preset = 210)     ' digital zoom
            Case 211 To 216
                SelectedTour = Preset - 210
            Case 217, 218
                SetBit(Flags2, 16, Preset = 217)    ' auto flip
            Case 219, 220
                SetBit(Flags1, 64, Preset = 219)    ' wash-wipe
            Case 236, 237
                SetBit(Flags1, 128, Preset = 236)   ' auto alarm
            Case 238, 239
                SetBit(Flags2, 64, Preset = 238)    ' auto lowlight
            Case 255
                Fill(PresetsAt, 64 * 6, &HFF)
        End Select

    End Sub

    Private Sub SetBit(ByVal At As Integer, ByVal Bit As Integer, ByVal IsSet As Boolean)
        If IsSet Then
            Image(At) = Image(At) Or Bit
        Else
            Image(At) = Image(At) And Not Bit
        End If
    End Sub

    ''' <summary>
    ''' Sends the axes to a stored preset; an unset preset leaves them where they are. False when
    ''' the preset is unset.
    ''' </summary>
    Private Function GotoPreset(ByVal Preset As Integer) As Boolean
        Dim At As Integer = PresetsAt + (Preset - 1) * 6

        If GetWord(At) > MaxPosition Then Return False
        PanTarget = GetWord(At)
        TiltTarget = GetWord(At + 2)
        ZoomTarget = GetWord(At + 4)

        Return True

    End Function

    ''' <summary>
    ''' Moves the camera on by the time since the last tick, runs the tour, counts the timers and
    ''' keeps the highest and lowest readings. Runs every 100 ms.
    ''' </summary>
    Private Sub Tick(ByVal State As Object)
        Dim Now As Long
        Dim Seconds As Double
        Dim Reverse As Integer

        SyncLock Gate
            Now = Clock.ElapsedMilliseconds
            Seconds = (Now - LastTick) / 1000

            PanRate = 0
            TiltRate = 0
            If (Motion And 2) <> 0 Then
                If (Image(Flags1) And 8) <> 0 Then Reverse = -1 Else Reverse = 1
                ' The pan reading rises to the left and falls to the right, as the rotational
                ' analyser reads it.
                If (Motion And 1) <> 0 Then PanRate = -PanSpeed * CountsPerSpeed * Reverse Else PanRate = PanSpeed * CountsPerSpeed * Reverse
            ElseIf (Options And 1) <> 0 And PanTarget < 0 Then
                ' Auto pan turns slowly to the right
                PanRate = -32 * CountsPerSpeed
            End If
            If (Motion And 8) <> 0 Then
                If (Image(Flags1) And 16) <> 0 Then Reverse = -1 Else Reverse = 1
                If (Motion And 4) <> 0 Then TiltRate = -TiltSpeed * CountsPerSpeed * Reverse Else TiltRate = TiltSpeed * CountsPerSpeed * Reverse
            End If
            ' A preset or position move goes at full speed and stops on its target; pan takes the
            ' shorter way round.
            If PanTarget >= 0 Then
                If PanTarget - Pan > (MaxPosition + 1) / 2 Then
                    PanRate = Toward(Pan, PanTarget - MaxPosition - 1, Seconds)
                ElseIf Pan - PanTarget > (MaxPosition + 1) / 2 Then
                    PanRate = Toward(Pan, PanTarget + MaxPosition + 1, Seconds)
                Else
                    PanRate = Toward(Pan, PanTarget, Seconds)
                End If
            End If
            If TiltTarget >= 0 Then TiltRate = Toward(Tilt, TiltTarget, Seconds)

            ' Pan turns round and round; tilt, zoom and focus stop at their ends.
            Pan = Pan + PanRate * Seconds
            If Pan < 0 Then Pan = Pan + MaxPosition + 1
            If Pan >= MaxPosition + 1 Then Pan = Pan - MaxPosition - 1
            Tilt = Limit(Tilt + TiltRate * Seconds)
            If (Motion And 32) <> 0 Then
                ' Zoom in takes 4 s end to end, or 16 s with slow zoom
                If (Options And 2) <> 0 Then Zoom = Limit(Zoom + Sign(Motion And 16) * 1024 * Seconds) Else Zoom = Limit(Zoom + Sign(Motion And 16) * 256 * Seconds)
            ElseIf ZoomTarget >= 0 Then
                Zoom = Limit(Zoom + Toward(Zoom, ZoomTarget, Seconds) * Seconds)
            End If
            If (Motion And 128) <> 0 Then Focus = Limit(Focus - Sign(Motion And 64) * 512 * Seconds)

            If PanTarget >= 0 And Math.Abs(Pan - PanTarget) < 1 Then
                Pan = PanTarget
                PanTarget = -1
            End If
            If TiltTarget >= 0 And Math.Abs(Tilt - TiltTarget) < 1 Then
                Tilt = TiltTarget
                TiltTarget = -1
            End If
            If ZoomTarget >= 0 And Math.Abs(Zoom - ZoomTarget) < 1 Then
                Zoom = ZoomTarget
                ZoomTarget = -1
            End If

            If OnTour Then RunTour(Now)

            CountTime(0, Now - LastTick, True)
            CountTime(1, Now - LastTick, OnTour)
            CountTime(2, Now - LastTick, PanRate <> 0)
            CountTime(3, Now - LastTick, TiltRate <> 0)
            CountTime(4, Now - LastTick, PanRate = 0 And TiltRate = 0)
            CountTime(5, Now - LastTick, (Lens And 64) <> 0)
            CountTime(6, Now - LastTick, (Lens And 24) <> 0 Or (Image(Flags3) And 4) <> 0)

            PutWord(ReadingsAt, Math.Max(GetWord(ReadingsAt), Reading(0)))
            PutWord(ReadingsAt + 2, Math.Min(GetWord(ReadingsAt + 2), Reading(0)))
            PutWord(ReadingsAt + 4, Math.Max(GetWord(ReadingsAt + 4), Reading(3)))
            PutWord(ReadingsAt + 6, Math.Min(GetWord(ReadingsAt + 6), Reading(3)))

            LastTick = Now
        End SyncLock

    End Sub

    ' -1 for a set bit (zoom out, focus far), 1 for a clear one
    Private Function Sign(ByVal Bit As Integer) As Integer
        If Bit <> 0 Then Return -1 Else Return 1
    End Function

    ' The rate that takes Position towards Target at full speed without passing it
    Private Function Toward(ByVal Position As Double, ByVal Target As Integer, ByVal Seconds As Double) As Double
        If Seconds <= 0 Then Return 0
        Return Math.Sign(Target - Position) * Math.Min(255 * CountsPerSpeed, Math.Abs(Target - Position) / Seconds)
    End Function

    Private Function Limit(ByVal Position As Double) As Double
        Return Math.Max(0, Math.Min(MaxPosition, Position))
    End Function

    ''' <summary>
    ''' The tour waits the dwell time at each preset it reaches, then goes to the next stored
    ''' preset in its list, round and round. A tour with no stored preset ends.
    ''' </summary>
    Private Sub RunTour(ByVal Now As Long)
        Dim At As Integer = ToursAt + (SelectedTour - 1) * 65
        Dim Tried As Integer

        If PanTarget >= 0 Or TiltTarget >= 0 Or ZoomTarget >= 0 Then
            DwellUntil = Now + Math.Max(1, CInt(Image(At))) * 1000
        ElseIf Now >= DwellUntil Then
            For Tried = 1 To 64
                TourStep = (TourStep + 1) Mod 64
                If Image(At + 1 + TourStep) >= 1 And Image(At + 1 + TourStep) <= 64 Then
                    If GotoPreset(Image(At + 1 + TourStep)) Then
                        DwellUntil = Now + Math.Max(1, CInt(Image(At))) * 1000
                        Exit Sub
                    End If
                End If
            Next
            OnTour = False
        End If

    End Sub

    ' Adds the milliseconds to timer Number while Counting, a whole second at a time
    Private Sub CountTime(ByVal Number As Integer, ByVal Milliseconds As Long, ByVal Counting As Boolean)
        If Not Counting Then Exit Sub
        TimerRest(Number) = TimerRest(Number) + Milliseconds
        PutLong(TimersAt + Number * 4, GetLong(TimersAt + Number * 4) + TimerRest(Number) \ 1000)
        TimerRest(Number) = TimerRest(Number) Mod 1000
    End Sub

    ''' <summary>
    ''' "~06": highest and lowest readings start again from now; the usage timers other than
    ''' "since built" go back to zero.
    ''' </summary>
    Private Sub ClearStatistics()
        PutWord(ReadingsAt, Reading(0))
        PutWord(ReadingsAt + 2, Reading(0))
        PutWord(ReadingsAt + 4, Reading(3))
        PutWord(ReadingsAt + 6, Reading(3))
        Fill(TimersAt + 4, 24, 0)
    End Sub

    ''' <summary>
    ''' Readings 0 to 5 as the "~0n" replies send them: temperature now, highest, lowest (tenths of
    ''' a degree plus 40 degrees), humidity now, highest, lowest (tenths of a percent). The camera
    ''' warms by 0.1 degree a minute from 20.0 to 35.0, and the air dries as it does.
    ''' </summary>
    Private Function Reading(ByVal Number As Integer) As Integer
        Select Case Number
            Case 0
                Return 600 + CInt(Math.Min(150, Clock.ElapsedMilliseconds \ 60000))
            Case 3
                Return 450 - CInt(Math.Min(100, Clock.ElapsedMilliseconds \ 120000))
            Case 1, 2
                Return GetWord(ReadingsAt + (Number - 1) * 2)
            Case Else
                Return GetWord(ReadingsAt + (Number - 2) * 2)
        End Select
    End Function

    ''' <summary>
    ''' Speed and PWM of one motor for the "t" reply: the speed byte it runs at, and a drive that
    ''' grows with it (0 when still).
    ''' </summary>
    Private Function MotorReading(ByVal Rate As Double) As String
        Dim Speed As Integer = Math.Min(255, CInt(Math.Abs(Rate) / CountsPerSpeed))

        If Speed = 0 Then Return HexText(0, 8)
        Return HexText(Speed, 4) & HexText(40 + Speed * 3 \ 4, 4)

    End Function

    ''' <summary>
    ''' The supply reading, 50 a volt (the 6E control card scale): 24 V, less a little per motor
    ''' under drive.
    ''' </summary>
    Private Function Supply() As Integer
        Return 1200 - CInt(Math.Abs(PanRate) + Math.Abs(TiltRate)) \ 20
    End Function

    ''' <summary>
    ''' "^": 00 size, 01 read up to ten bytes, 02 write them (answer "0", or "1" when they do not
    ''' fit), 03 commit. Nothing comes back for a read outside the image.
    ''' </summary>
    Private Function Eeprom(ByVal Args As String) As String
        Dim At As Integer = HexValue(Mid(Args, 3, 4))
        Dim Count As Integer = HexValue(Mid(Args, 7, 2))
        Dim Fits As Boolean = At >= 0 And Count >= 0 And At + Count <= ImageSize

        Select Case Left(Args, 2)
            Case "00"
                Return HexText(ImageSize, 4)
            Case "01"
                If Fits Then Return HexBytes(At, Count)
            Case "02"
                If Fits And IsHex(Mid(Args, 9)) And Len(Args) = 8 + Count * 2 Then
                    PutBytes(At, Mid(Args, 9), Count, 0)
                    Return "0"
                End If
                Return "1"
            Case "03"
                Return ""
        End Select

        Return Nothing

    End Function

    ' Image position of Sony set slot "pp cc" (presets and commands 0 to 9), -1 outside
    Private Function SonySlot(ByVal Args As String) As Integer
        Dim Preset As Integer = HexValue(Mid(Args, 1, 2))
        Dim Number As Integer = HexValue(Mid(Args, 3, 2))

        If Preset < 0 Or Preset > 9 Or Number < 0 Or Number > 9 Then Return -1
        Return SonySetAt + (Preset * 10 + Number) * 7

    End Function

    ''' <summary>
    ''' Address 0 asks for the address made from the PCB serial number: the number, taken digit by
    ''' digit, modulo 254, plus 1.
    ''' </summary>
    Private Function SerialAddress() As Integer
        Dim Index As Integer
        Dim Rest As Integer

        For Index = SerialAt To SerialAt + SerialSize - 1
            If Image(Index) >= 48 And Image(Index) <= 57 Then Rest = (Rest * 10 + Image(Index) - 48) Mod 254
        Next

        Return Rest + 1

    End Function

    ''' <summary>
    ''' A line that came outside a frame: the boot loader's commands while it runs (it starts on
    ''' "PROG"), otherwise the setup menu. Lines with bytes other than printable ASCII are another
    ''' protocol's data and get no answer.
    ''' </summary>
    Public Function HandleLine(ByVal Line As String) As String
        Dim Index As Integer

        For Index = 1 To Len(Line)
            If AscW(Mid(Line, Index, 1)) < 32 Or AscW(Mid(Line, Index, 1)) > 126 Then Return ""
        Next

        SyncLock Gate
            HandleLine = LeaveIdleLoader()
            If Line = "PROG" Or LoaderActive Then
                Console.WriteLine("<- " & Line)
                LoaderActive = True
                LoaderLastLine = Clock.ElapsedMilliseconds
                HandleLine = HandleLine & Loader(Line)
            Else
                HandleLine = HandleLine & SetupMenu(Trim(Line))
            End If
        End SyncLock

    End Function

    ' The boot loader starts the firmware when it has had no command for a while.
    Private Function LeaveIdleLoader() As String
        If LoaderActive And Clock.ElapsedMilliseconds - LoaderLastLine > LoaderTimeout Then
            LoaderActive = False
            Return Boot()
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The boot loader, one answer line (CR LF) per command: PROG, CODE + 12 characters, SETCODE +
    ''' 12 characters, BAUD + rate, S-records (after an accepted code) and RUN. A code is accepted
    ''' when it is the fixed 000000000000 or the one last stored with SETCODE.
    ''' </summary>
    Private Function Loader(ByVal Line As String) As String
        Dim Answer As String = "ER"
        Dim Sum As Integer
        Dim Index As Integer

        If Line = "PROG" Then
            Answer = "READY"
            LoaderCodeAccepted = False
        ElseIf Line Like "CODE????????????" Then
            LoaderCodeAccepted = (Mid(Line, 5) = "000000000000" Or Mid(Line, 5) = SecurityCode)
            If LoaderCodeAccepted Then Answer = "OK"
        ElseIf Line Like "SETCODE????????????" Then
            SecurityCode = Mid(Line, 8)
            Answer = "OK"
        ElseIf Line Like "BAUD#*" Then
            Answer = "OK"
        ElseIf Line Like "S#*" And LoaderCodeAccepted And Len(Line) Mod 2 = 0 And IsHex(Mid(Line, 3)) Then
            ' Checksum: ones' complement of the sum of the count, address and data bytes
            For Index = 3 To Len(Line) - 3 Step 2
                Sum = Sum + HexValue(Mid(Line, Index, 2))
            Next
            If ((Not Sum) And 255) = HexValue(Right(Line, 2)) Then
                Answer = "OK"
                RecordsStored = RecordsStored + 1
                If Mid(Line, 2, 1) = "0" Then
                    RecordsStored = 1
                    FirmwareHeader = ""
                    For Index = 9 To Len(Line) - 3 Step 2
                        If HexValue(Mid(Line, Index, 2)) >= 32 And HexValue(Mid(Line, Index, 2)) <= 126 Then FirmwareHeader = FirmwareHeader & ChrW(HexValue(Mid(Line, Index, 2)))
                    Next
                End If
            End If
        ElseIf Line = "RUN" Then
            ' No boot text: the program takes the last line it has as the answer to RUN.
            LoaderActive = False
            Answer = "OK"
        End If

        Console.WriteLine("-> " & Answer)
        Return Answer & vbCrLf

    End Function

    ''' <summary>
    ''' The setup menu: a choice and its values on one line. It works on a copy of the image in
    ''' RAM, loaded from the image at boot or with choice 1 and written back with choice 5.
    ''' </summary>
    Private Function SetupMenu(ByVal Line As String) As String
        Dim Part() As String = Split(Line & "  ", " ")

        Select Case Part(0)
            Case "1"
                Ram = Image.Clone()
                Return "Settings loaded from EEPROM into RAM" & vbCrLf
            Case "2"
                Return "Address " & Ram(AddressAt) & vbCrLf & "Serial no " & SerialText(Ram) & vbCrLf & _
                    "Status " & BitConverter.ToString(Ram, StatusAt, StatusSize).Replace("-", " ") & vbCrLf
            Case "3"
                If Val(Part(1)) >= 1 And Val(Part(1)) <= 254 Then
                    Ram(AddressAt) = Val(Part(1))
                    Return "Address " & Ram(AddressAt) & " set in RAM" & vbCrLf
                End If
            Case "4"
                If HexValue(Part(1)) >= 0 And HexValue(Part(1)) < ImageSize And Len(Part(2)) = 2 And HexValue(Part(2)) >= 0 Then
                    Ram(HexValue(Part(1))) = HexValue(Part(2))
                    Return "Byte " & UCase(Part(1)) & " set to " & UCase(Part(2)) & " in RAM" & vbCrLf
                End If
            Case "5"
                Image = Ram.Clone()
                Return "RAM written to EEPROM" & vbCrLf
        End Select

        Return vbCrLf & "SETUP MENU (address " & Image(AddressAt) & ")" & vbCrLf & _
            "1            Load settings from EEPROM into RAM" & vbCrLf & _
            "2            Show settings in RAM" & vbCrLf & _
            "3 nnn        Set address nnn (1 to 254) in RAM" & vbCrLf & _
            "4 aaaa hh    Set byte aaaa (hex) to hh (hex) in RAM" & vbCrLf & _
            "5            Write RAM to EEPROM" & vbCrLf & _
            "Type a choice and press Enter" & vbCrLf

    End Function

    Private Function SerialText(ByVal Memory() As Byte) As String
        Dim Index As Integer

        SerialText = ""
        For Index = SerialAt To SerialAt + SerialSize - 1
            If Memory(Index) = 0 Then Exit For
            SerialText = SerialText & ChrW(Memory(Index))
        Next

    End Function

    ' True for a text of hex digits, not empty
    Private Function IsHex(ByVal Text As String) As Boolean
        Dim Index As Integer

        For Index = 1 To Len(Text)
            If Not Mid(Text, Index, 1) Like "[0-9A-Fa-f]" Then Return False
        Next

        Return Text <> ""

    End Function

    ' The value of up to 7 hex digits, -1 when the text is not hex
    Public Function HexValue(ByVal Text As String) As Integer
        If Not IsHex(Text) Or Len(Text) > 7 Then Return -1
        Return Convert.ToInt32(Text, 16)
    End Function

    ' Value as upper-case hex, Digits wide
    Private Function HexText(ByVal Value As Long, ByVal Digits As Integer) As String
        Return Right(New String("0"c, Digits) & Hex(Value), Digits)
    End Function

    ' Count image bytes from At as hex text
    Private Function HexBytes(ByVal At As Integer, ByVal Count As Integer) As String
        Dim Index As Integer

        HexBytes = ""
        For Index = At To At + Count - 1
            HexBytes = HexBytes & HexText(Image(Index), 2)
        Next

    End Function

    ' Stores the hex text's bytes from At, Count bytes in all, the missing ones as Padding
    Private Sub PutBytes(ByVal At As Integer, ByVal Text As String, ByVal Count As Integer, ByVal Padding As Byte)
        Dim Index As Integer

        For Index = 0 To Count - 1
            If HexValue(Mid(Text, Index * 2 + 1, 2)) >= 0 Then
                Image(At + Index) = HexValue(Mid(Text, Index * 2 + 1, 2))
            Else
                Image(At + Index) = Padding
            End If
        Next

    End Sub

    Private Sub Fill(ByVal At As Integer, ByVal Count As Integer, ByVal Value As Byte)
        Dim Index As Integer

        For Index = At To At + Count - 1
            Image(Index) = Value
        Next

    End Sub

    Private Sub PutText(ByVal At As Integer, ByVal Text As String, ByVal Count As Integer)
        Dim Index As Integer

        For Index = 0 To Count - 1
            If Index < Len(Text) Then Image(At + Index) = AscW(Text.Chars(Index)) Else Image(At + Index) = 0
        Next

    End Sub

    Private Function GetWord(ByVal At As Integer) As Integer
        Return Image(At) * 256 + Image(At + 1)
    End Function

    Private Sub PutWord(ByVal At As Integer, ByVal Value As Integer)
        Image(At) = (Value \ 256) And 255
        Image(At + 1) = Value And 255
    End Sub

    Private Function GetLong(ByVal At As Integer) As Long
        Return CLng(GetWord(At)) * 65536 + GetWord(At + 2)
    End Function

    Private Sub PutLong(ByVal At As Integer, ByVal Value As Long)
        PutWord(At, CInt((Value \ 65536) And 65535))
        PutWord(At + 2, CInt(Value And 65535))
    End Sub

End Module
