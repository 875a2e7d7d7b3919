Public Class RotationAnalyser

    Structure TestInformation
        Public SerialNumber As String
        ''' <summary>
        ''' Holds one of the TestLeft to TestUpDown values. The auto test assigns these as the bare
        ''' numbers 0 to 5, so the constants must keep their values.
        ''' </summary>
        Public Direction As Integer
        Public MaxPWM As Integer
        Public MinPWM As Integer
        Public MaxPWMPosition As Integer
        Public MinPWMPosition As Integer
        Public AveragePWM As Integer
    End Structure

    'Test definitions
    Const TestLeft As Integer = 0
    Const TestRight As Integer = 1
    Const TestUp As Integer = 2
    Const TestDown As Integer = 3
    Const TestLeftRight As Integer = 4
    Const TestUpDown As Integer = 5
    ''' <summary>
    ''' Set by the Stop button and cleared by Start. It is needed as well as Camset.RunPotTest
    ''' because CaptureData sets RunPotTest back to True after the positioning wait, which would
    ''' otherwise undo a Stop pressed during that wait.
    ''' </summary>
    Private TestStopped As Boolean = False   'Detects whether a test has been stopped by the user

    'Structure to store test data
    Dim TestInfo As TestInformation

    Sub New()
        'Call InitialiseComponent
        InitializeComponent()
        ' Mono on Linux lacks the gdi32 calls that ZedGraph draws its drag-zoom frame with, so
        ' there the mouse wheel zooms and a drag does not.
        If Environment.OSVersion.Platform = PlatformID.Unix Then RotationAnalyserGraph.ZoomButtons = MouseButtons.None
    End Sub

    'This function wraps the code required to capture data according to the 
    'direction and speed specified
    Function CaptureData(ByVal Direction As Integer, _
                         ByVal Duration As Integer, _
                         ByVal Speed As Integer) As Boolean

        ' OldTilt starts at 0. The stall count only grows on consecutive identical position
        ' readings.
        Dim OldTilt, NewTilt As Integer
        Dim RepeatsOfSameTilt As Integer

        'Setup and start test
        If Direction = TestLeft Then
            'Start moving Left to get MIC in position
            Camset.Protocol.Left(Speed)
        End If
        If Direction = TestRight Then
            'Start moving Right to get MIC in position
            Camset.Protocol.Right(Speed)
        End If

        ' Up and down runs first drive to the opposite end at full speed, so every run starts from
        ' an end stop. Left and right runs start from wherever the MIC is.
        If Direction = TestUp Then
            'To start the Test we need to move the MIC to one end of its travel

            'Step One
            'Move the MIC in the down direction at full speed (ignoring the speed setting from the PTZ) 
            'for 7 seconds. 7 seconds should be enough for the MIC to ensure it has physically hit the
            'end of it's travel.

            Dim Repeats As Integer = Speed
            ' Keeps the PTZControls slider showing the speed actually being sent to the MIC. It is
            ' set back to the test speed before the measured move.
            PTZControls.SpeedTrackBar.Value = 100
            Camset.Protocol.Down(100)
            Camset.Delay(7000)

            'Step 2
            'Move the MIC in the up direction at the selected speed.
            If TestStopped = False Then
                PTZControls.SpeedTrackBar.Value = Speed
                Camset.Protocol.Up(Speed)
            Else
                CaptureData = False
                GoTo StopTest
            End If
        End If

        If Direction = TestDown Then
            'To start the Test we need to move the MIC to one end of its travel

            'Step One
            'Move the MIC in the up direction at full speed (ignoring the speed setting from the PTZ) 
            'for 7 seconds. 7 seconds should be enough for the MIC to ensure it has physically hit the
            'end of it's travel.
            Dim Repeats As Integer = Speed
            PTZControls.SpeedTrackBar.Value = 100
            Camset.Protocol.Up(100)
            Camset.Delay(7000)

            'Step 2
            'Move the MIC in the down direction at the selected speed.
            If TestStopped = False Then
                PTZControls.SpeedTrackBar.Value = Speed
                Camset.Protocol.Down(Speed)
            Else
                CaptureData = False
                GoTo StopTest
            End If
        End If

        'Force a little delay here to give MIC on the end of its travel time to get up to speed
        MICTesterStatusBarLabel.Text = "Waiting for MIC to get to correct speed"
        ' The 500 ms lets the MIC get up to speed before recording starts, so the start-up surge
        ' is not captured.
        Camset.Delay(500)

        'Reset statistics
        MotorTestMain.ResetPotTestPWMStatstics()

        ' RunPotTest is set True only here, after any positioning wait. A Stop click during that
        ' wait clears RunPotTest, but this line sets it back, so the Stop has to be detected
        ' through TestStopped below instead.
        Camset.RunPotTest = True
        Camset.Protocol.SetPotTestControl(0)

        If TestStopped = True Then
            CaptureData = False
        Else
            'Capture the test data
            MICTesterStatusBarLabel.Text = "Capturing Data"
            Dim Start As Double = DateAndTime.Timer
            ' Duration is in seconds, matching Timer, which counts seconds since midnight.
            ' Application.DoEvents below is what lets a Stop click clear RunPotTest and end the
            ' loop.
            While Camset.RunPotTest And _
                  ((DateAndTime.Timer - Start + 86400) Mod 86400) < Duration

                'Get the test data
                Camset.Protocol.PotTest()

                ' For tilt runs the capture can also end early once the position stops changing.
                If TestInfo.Direction = TestUp Or _
                   TestInfo.Direction = TestDown Then
                    'Get new Tilt angle and check if it's the same as the last time
                    '(if it is then the MIC has reached it's physical limit and is no longer moving)
                    Dim LastRecord As Object = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1
                    If TestInfo.Direction = TestLeft And TestInfo.Direction = TestRight Then
                        NewTilt = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(LastRecord).Item("Position")
                    Else
                        NewTilt = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(LastRecord).Item("Position")
                    End If
                    If NewTilt = OldTilt Then
                        RepeatsOfSameTilt += 1
                    Else
                        RepeatsOfSameTilt = 0
                    End If
                    ' A stall needs six equal readings in a row. For example, 1500 then five more
                    ' 1500s takes the count 1,2,3,4,5 and leaves the loop. Any change resets the
                    ' count to 0.
                    If RepeatsOfSameTilt >= 5 Then
                        Exit While
                    Else
                        OldTilt = NewTilt
                    End If
                End If

                'Need this here to kick Windows to 'do' all the message processing...
                Application.DoEvents()
            End While

            ' True when the loop ended by time-out or by a tilt stall. False when RunPotTest was
            ' cleared, for example by the Stop button.
            CaptureData = Camset.RunPotTest

        End If

' Both the normal and the aborted paths reach this point, so the MIC is always stopped and
' RunPotTest cleared. Clearing it also lets graph clicks move the MIC again.
StopTest:
        'Stop the MIC
        Camset.Protocol.StopMic()
        Camset.RunPotTest = False

    End Function

    ''' <summary>
    ''' Accumulates into TestInfo and never resets it. The caller seeds MaxPWM = 0 and MinPWM = 2000
    ''' before the first direction of a pair. The second direction then merges into the same max and
    ''' min.
    ''' </summary>
    Sub CalculateMaxMinPWMs()

        Dim Repeats As Integer
        Dim StartRecord As Integer = 0
        Dim EndRecord As Integer = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1


        'Find start and end points of test for Up and Down test records
        If TestInfo.Direction = TestDown Or _
           TestInfo.Direction = TestUp Then
            ' Tilt runs are cut at the first row past 2900 (up) or below 800 (down). The same
            ' cut-off is repeated in PlotPWMvReadingGraph and PlotPWMvPositionGraph. Changing one
            ' copy alone makes the plots and the statistics cover different rows.
            For Repeats = 0 To Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1
                If TestInfo.Direction = TestUp Then
                    If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position") > 2900 Then
                        ' The crossing row itself is excluded. If row 0 already crosses, EndRecord
                        ' is -1 and nothing is processed. If no row crosses, every row is kept.
                        EndRecord = Repeats - 1
                        Exit For
                    End If
                ElseIf TestInfo.Direction = TestDown Then
                    If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position") < 800 Then
                        EndRecord = Repeats - 1
                        Exit For
                    End If
                End If
            Next
        End If

        'Whilst we're going through the data calculate the Max and Min PWMs
        'and store against the relevant test counters Max and Min
        If TestInfo.Direction = TestDown Or _
           TestInfo.Direction = TestUp Then
            For Repeats = StartRecord To EndRecord
                ' Because of >=, a later row with an equal peak moves MaxPWMPosition to that later
                ' row. The <= below does the same for the minimum.
                If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("PWM") >= TestInfo.MaxPWM Then
                    TestInfo.MaxPWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("PWM")
                    TestInfo.MaxPWMPosition = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position")
                End If
                If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("PWM") <= TestInfo.MinPWM Then
                    TestInfo.MinPWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("PWM")
                    TestInfo.MinPWMPosition = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position")
                End If
                ' Overwritten on every row, so AveragePWM ends up as the "Average PWM" value of
                ' the last row in range.
                TestInfo.AveragePWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Average PWM")
            Next
        Else
            For Repeats = StartRecord To EndRecord
                If Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("PWM") >= TestInfo.MaxPWM Then
                    TestInfo.MaxPWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("PWM")
                    TestInfo.MaxPWMPosition = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("Position")
                End If
                If Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("PWM") <= TestInfo.MinPWM Then
                    TestInfo.MinPWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("PWM")
                    TestInfo.MinPWMPosition = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("Position")
                End If
                TestInfo.AveragePWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("Average PWM")
            Next
        End If
    End Sub

    ''' <summary>
    ''' FitToWindow shows every reading (0 to row count - 1) with horizontal pan and zoom off.
    ''' Otherwise it shows a scrollable window of 100 readings. Vertical pan and zoom are always
    ''' off.
    ''' </summary>
    Sub SetupPWMvReadingGraph(ByVal FitToWindow As Boolean)
        Dim MyPane As ZedGraph.GraphPane = RotationAnalyserGraph.GraphPane

        'Clear down and refresh graph
        RotationAnalyserGraph.GraphPane.GraphObjList.Clear()
        RotationAnalyserGraph.GraphPane.CurveList.Clear()

        If FitToWindow Then
            RotationAnalyserGraph.IsShowHScrollBar = False
            RotationAnalyserGraph.IsAutoScrollRange = False
            RotationAnalyserGraph.IsEnableHPan = False
            RotationAnalyserGraph.IsEnableHZoom = False
        Else
            RotationAnalyserGraph.IsShowHScrollBar = True
            RotationAnalyserGraph.IsAutoScrollRange = True
            RotationAnalyserGraph.IsEnableHPan = True
            RotationAnalyserGraph.IsEnableHZoom = True
        End If
        RotationAnalyserGraph.IsEnableVPan = False
        RotationAnalyserGraph.IsEnableVZoom = False


        MyPane.Fill = New ZedGraph.Fill(Color.FromArgb(240, 240, 240), _
                                        Color.FromArgb(240, 240, 240), 45.0F)

        'Format Graph Title
        MyPane.Title.IsVisible = False

        'Format Graph legend
        MyPane.Legend.Position = ZedGraph.LegendPos.TopCenter
        MyPane.Legend.Border.IsVisible = False
        MyPane.Legend.Fill = New ZedGraph.Fill(Color.FromArgb(240, 240, 240), _
                                               Color.FromArgb(240, 240, 240), 45.0F)

        'Format Graph Axis
        MyPane.Border.IsVisible = False
        MyPane.Chart.Fill = New ZedGraph.Fill(Color.White, _
                                              Color.WhiteSmoke, 90.0F)

        'Format X Axis and set to the number of readings
        MyPane.XAxis.Title.Text = "Reading"
        MyPane.XAxis.MajorGrid.IsVisible = True
        MyPane.XAxis.MinorGrid.IsVisible = False


        If FitToWindow Then
            MyPane.XAxis.Scale.Min = 0
            ' With no rows this becomes -1.
            MyPane.XAxis.Scale.Max = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1
            MyPane.XAxis.Scale.MajorStepAuto = True
        Else
            MyPane.XAxis.Scale.Min = 0
            MyPane.XAxis.Scale.Max = 100
            MyPane.XAxis.Scale.MajorStepAuto = True
        End If

        'Format Y Axis
        MyPane.YAxis.Title.Text = "PWM"
        MyPane.YAxis.MajorGrid.IsVisible = True
        MyPane.YAxis.MinorGrid.IsVisible = False

        'Recalculate the axes
        RotationAnalyserGraph.AxisChange()
    End Sub

    ''' <summary>
    ''' Draws four curves over the same rows, with the "reading" column as X. Up and down runs use
    ''' the same cut-off as CalculateMaxMinPWMs.
    ''' </summary>
    Sub PlotPWMvReadingGraph()
        Dim myCurve As ZedGraph.LineItem
        Dim Repeats As Integer

        'Initialise graph variables
        Dim MyPane As ZedGraph.GraphPane = RotationAnalyserGraph.GraphPane
        Dim StartRecord As Integer = 0
        Dim EndRecord As Integer = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1

        'Find start and end points of test
        If TestInfo.Direction = TestDown Or _
           TestInfo.Direction = TestUp Then
            For Repeats = 0 To Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1
                If TestInfo.Direction = TestUp Then
                    If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position") > 2900 Then
                        EndRecord = Repeats - 1
                        Exit For
                    End If
                ElseIf TestInfo.Direction = TestDown Then
                    If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position") < 800 Then
                        EndRecord = Repeats - 1
                        Exit For
                    End If
                End If
            Next
        End If

        'Plot actual PWM
        Dim AveragePWMList As New ZedGraph.PointPairList
        Dim Reading As Double, PWM As Double
        For Repeats = StartRecord To EndRecord
            'Get the current reading and PWM level
            If TestInfo.Direction = TestLeft Or _
               TestInfo.Direction = TestRight Then
                Reading = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("PWM")
            Else
                Reading = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("PWM")
            End If
            'Plot the point
            AveragePWMList.Add(Reading, PWM)
        Next
        ' AveragePWMList holds the "PWM" column here. The average curve is built from Level below.
        Dim ActualPWMLine As ZedGraph.LineItem = MyPane.AddCurve("Actual PWM", AveragePWMList, Color.DodgerBlue, ZedGraph.SymbolType.None)

        'Plot Min PWM Line
        Dim MinPWMList As New ZedGraph.PointPairList
        For Repeats = StartRecord To EndRecord
            'Get the current reading and PWM level
            If TestInfo.Direction = TestLeft Or _
               TestInfo.Direction = TestRight Then
                Reading = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("Min PWM")
            Else
                Reading = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Min PWM")
            End If
            'Plot the point
            MinPWMList.Add(Reading, PWM)
        Next
        Dim MinPWMLine As ZedGraph.LineItem = MyPane.AddCurve("Min PWM", MinPWMList, Color.Maroon, ZedGraph.SymbolType.None)

        'Plot Max PWM Line
        Dim MaxPWMList As New ZedGraph.PointPairList
        For Repeats = StartRecord To EndRecord
            'Get the current reading and PWM level
            If TestInfo.Direction = TestLeft Or _
               TestInfo.Direction = TestRight Then
                Reading = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("Max PWM")
            Else
                Reading = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Max PWM")
            End If
            'Plot the point
            MaxPWMList.Add(Reading, PWM)
        Next
        Dim MaxPWMLine As ZedGraph.LineItem = MyPane.AddCurve("Max PWM", MaxPWMList, Color.Red, ZedGraph.SymbolType.None)

        'Strip out chart data
        Dim Level As New ZedGraph.PointPairList
        For Repeats = StartRecord To EndRecord
            'Get the current reading and PWM level
            If TestInfo.Direction = TestLeft Or _
               TestInfo.Direction = TestRight Then
                Reading = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("Average PWM")
            Else
                Reading = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("reading")
                PWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Average PWM")
            End If
            'Plot the point
            Level.Add(Reading, PWM)
        Next
        'Add title and set colour to Orange
        myCurve = MyPane.AddCurve("Average PWM", Level, Color.Orange, ZedGraph.SymbolType.None)

        'Recalculate the axes
        RotationAnalyserGraph.AxisChange()

    End Sub

    ''' <summary>
    ''' Removes all curves. Only the first direction of a pair calls it, so the second direction is
    ''' overlaid.
    ''' </summary>
    Sub SetupPWMvPositionGraph()
        Dim MyPane As ZedGraph.GraphPane = RotationAnalyserGraph.GraphPane

        'Clear down and refresh graph
        RotationAnalyserGraph.GraphPane.GraphObjList.Clear()
        RotationAnalyserGraph.GraphPane.CurveList.Clear()

        RotationAnalyserGraph.IsShowHScrollBar = True
        RotationAnalyserGraph.IsAutoScrollRange = True
        RotationAnalyserGraph.IsEnableHPan = True
        RotationAnalyserGraph.IsEnableHZoom = True
        RotationAnalyserGraph.IsEnableVPan = False
        RotationAnalyserGraph.IsEnableVZoom = False

        MyPane.Fill = New ZedGraph.Fill(Color.FromArgb(240, 240, 240), _
                                        Color.FromArgb(240, 240, 240), 45.0F)

        'Format Graph Title
        MyPane.Title.IsVisible = False

        'Format Graph legend
        MyPane.Legend.Position = ZedGraph.LegendPos.TopCenter
        MyPane.Legend.Border.IsVisible = False
        MyPane.Legend.Fill = New ZedGraph.Fill(Color.FromArgb(240, 240, 240), _
                                               Color.FromArgb(240, 240, 240), 45.0F)

        'Format Graph Axis
        MyPane.Border.IsVisible = False
        MyPane.Chart.Fill = New ZedGraph.Fill(Color.White, _
                                              Color.WhiteSmoke, 90.0F)

        'Format X Axis and set to the full position range
        MyPane.XAxis.Title.Text = "Position"
        MyPane.XAxis.MajorGrid.IsVisible = True
        MyPane.XAxis.MinorGrid.IsVisible = False

        MyPane.XAxis.Scale.Min = 0
        ' A fixed 0 to 4100 range keeps both directions of a pair on the same scale whatever the
        ' data holds.
        MyPane.XAxis.Scale.Max = 4100

        MyPane.XAxis.Scale.MajorStepAuto = True

        'Format Y Axis
        MyPane.YAxis.Title.Text = "PWM"
        MyPane.YAxis.MajorGrid.IsVisible = True
        MyPane.YAxis.MinorGrid.IsVisible = False

        'Recalculate the axes
        RotationAnalyserGraph.AxisChange()
    End Sub

    Sub PlotPWMvPositionGraph()
        Dim curve As ZedGraph.LineItem
        Dim Repeats As Integer

        'Initialise graph variables
        Dim MyPane As ZedGraph.GraphPane = RotationAnalyserGraph.GraphPane

        'Temporary variables for pass data
        Dim FirstPass, SecondPass, ThirdPass As New ZedGraph.PointPairList
        Dim MICPosition As Integer = 0
        Dim PreviousMICPosition As Integer
        Dim StartRecord As Integer = 0

        'Set start point
        If TestInfo.Direction = TestLeft Or _
           TestInfo.Direction = TestUp Then
            ' Starting at 0 for Left/Up and 5000 for Right/Down means the first reading never
            ' counts as a change of pass. For example, a first Right reading of 1200 is below
            ' 5000.
            PreviousMICPosition = 0
        Else
            PreviousMICPosition = 5000
        End If

        'Find start and end points of test
        Dim EndRecord As Integer = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1
        If TestInfo.Direction = TestDown Or _
           TestInfo.Direction = TestUp Then
            For Repeats = 0 To Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Count - 1
                If TestInfo.Direction = TestUp Then
                    If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position") > 2900 Then
                        EndRecord = Repeats - 1
                        Exit For
                    End If
                ElseIf TestInfo.Direction = TestDown Then
                    If Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position") < 800 Then
                        EndRecord = Repeats - 1
                        Exit For
                    End If
                End If
            Next
        End If

        'Now read the Graph data and save into three list structures to capture the effect 
        'of the 3 passes necessary for each left/right test
        Dim MICPos As Double, PWM As Double
        For Repeats = StartRecord To EndRecord
            If TestInfo.Direction = TestLeft Or _
               TestInfo.Direction = TestRight Then
                MICPos = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("Position")
                PWM = Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows(Repeats).Item("PWM")
            Else
                MICPos = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("Position")
                PWM = Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows(Repeats).Item("PWM")
            End If
            'If we have changed direction then increment the pass
            If TestInfo.Direction = TestLeft AndAlso MICPos < PreviousMICPosition Then MICPosition += 1
            ' Example: Right readings 300, 150, 4050. The jump to 4050 is a rise, so the pass
            ' counter goes from 0 to 1. Up and down runs are never split.
            If TestInfo.Direction = TestRight AndAlso MICPos > PreviousMICPosition Then MICPosition += 1
            'Now store data on the correct pass
            If MICPosition = 0 Then FirstPass.Add(MICPos, PWM)
            If MICPosition = 1 Then SecondPass.Add(MICPos, PWM)
            ' Readings after a third change of pass (counter 3 or more) are not plotted.
            If MICPosition = 2 Then ThirdPass.Add(MICPos, PWM)
            'Set current MIC position to previous MIC position
            PreviousMICPosition = CInt(MICPos)
        Next

        ' Combined and auto runs draw every pass in the direction's colour and title only the
        ' first. That leaves one legend entry per direction when the second direction is overlaid.
        If DirectionLeftRight.Checked = True Or _
           DirectionUpDown.Checked = True Or _
           TestModeAutoRadio.Checked = True Then
            'If we are doing a combined or auto test then plot every pass in the direction's colour
            Dim MyTitle As String = ""
            Dim MyColour As Drawing.Color = Color.Black
            If TestInfo.Direction = TestLeft Then
                MyTitle = "Left PWM"
                MyColour = Color.DodgerBlue
            End If
            If TestInfo.Direction = TestRight Then
                MyTitle = "Right PWM"
                MyColour = Color.Peru
            End If
            If TestInfo.Direction = TestUp Then
                MyTitle = "Up PWM"
                MyColour = Color.DodgerBlue
            End If
            If TestInfo.Direction = TestDown Then
                MyTitle = "Down PWM"
                MyColour = Color.Peru
            End If
            'Add title and set colour
            curve = MyPane.AddCurve(MyTitle, FirstPass, MyColour, ZedGraph.SymbolType.None)

            If MICPosition > 0 Then
                Dim secondCurve As ZedGraph.LineItem = MyPane.AddCurve("", SecondPass, MyColour, ZedGraph.SymbolType.None)
            End If

            If MICPosition > 1 Then
                Dim ThirdCurve As ZedGraph.LineItem = MyPane.AddCurve("", ThirdPass, MyColour, ZedGraph.SymbolType.None)
            End If
        Else
            'If we are doing a left or right test then add mutiple passes to the display
            If MICPosition = 0 Then
                curve = MyPane.AddCurve("PWM", FirstPass, Color.DodgerBlue, ZedGraph.SymbolType.None)
            End If
            If MICPosition = 1 Then
                curve = MyPane.AddCurve("PWM : First Pass", FirstPass, Color.DodgerBlue, ZedGraph.SymbolType.None)
                Dim secondCurve As ZedGraph.LineItem = MyPane.AddCurve("PWM : Second Pass", SecondPass, Color.Peru, ZedGraph.SymbolType.None)
            End If
            If MICPosition >= 2 Then
                curve = MyPane.AddCurve("PWM : First Pass", FirstPass, Color.DodgerBlue, ZedGraph.SymbolType.None)
                Dim secondCurve As ZedGraph.LineItem = MyPane.AddCurve("PWM : Second Pass", SecondPass, Color.Peru, ZedGraph.SymbolType.None)
                Dim ThirdCurve As ZedGraph.LineItem = MyPane.AddCurve("PWM : Third Pass", ThirdPass, Color.LimeGreen, ZedGraph.SymbolType.None)
            End If
        End If

        'Recalculate the axes
        RotationAnalyserGraph.AxisChange()
        ' AxisChange only rescales the axes, so Invalidate is needed for the new curves to be
        ' drawn.
        RotationAnalyserGraph.Invalidate()
    End Sub

    Private Function PotTestMICTesterGraph_MouseMoveEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As System.Windows.Forms.MouseEventArgs) As Boolean Handles RotationAnalyserGraph.MouseMoveEvent
        ' Save the mouse location
        Dim mousePt As New PointF(e.X, e.Y)

        ' Find the Chart rect that contains the current mouse location
        Dim pane As ZedGraph.GraphPane = sender.MasterPane.FindChartRect(mousePt)

        ' If pane is non-null, we have a valid location.  Otherwise, the mouse is not
        ' within any chart rect.
        If Not pane Is Nothing Then
            ' Convert the mouse location to reading values
            Dim xVal, yVal As Double
            ' ReverseTransform gives data coordinates, so the labels show graph values rather than
            ' pixels. "f0" rounds them to whole numbers.
            pane.ReverseTransform(mousePt, xVal, yVal)

            ' Build a string with the X value
            ReadingPositionLabel.Text = ": " + xVal.ToString("f0")

            ' Build a string with the Y value
            PWMLabel.Text = ": " + yVal.ToString("f0")
        Else
            ReadingPositionLabel.Text = ": 0"
            PWMLabel.Text = ": 0"
        End If

        ' Return false to indicate we have not processed the MouseMoveEvent
        ' and want the base ZedGraphControl to handle it as well
        Return False
    End Function

    ''' <summary>
    ''' Moves the MIC to the position clicked on the graph. Clicks are ignored while a test runs.
    ''' </summary>
    Private Sub PotTestMICTesterGraph_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RotationAnalyserGraph.MouseClick
        'If a test is running then ignore the mouse click
        If Camset.RunPotTest = True Then Exit Sub


        ' Save the mouse location
        Dim mousePt As New PointF(e.X, e.Y)

        ' Find the Chart rect that contains the current mouse location
        Dim pane As ZedGraph.GraphPane = sender.MasterPane.FindChartRect(mousePt)

        If Not pane Is Nothing Then

            Dim xVal, yVal As Double

            ' Convert the mouse location to x data values
            pane.ReverseTransform(mousePt, xVal, yVal)

            'Get current position
            Dim CurrentPosition As MICPosition
            ' The current position is read first so the axis not being moved keeps its value.
            CurrentPosition = Camset.Protocol.GetPosition()

            'Set pan/tilt position
            If TestInfo.Direction = TestLeft Or _
               TestInfo.Direction = TestRight Or _
               TestInfo.Direction = TestLeftRight Then
                CurrentPosition.PanPos = xVal
            Else
                ' Every direction except Left, Right and Left+Right is treated as tilt here. The
                ' tilt target gets TiltOffset added to the graph value.
                CurrentPosition.TiltPos = xVal + CurrentPosition.TiltOffset
            End If

            'Go to new position
            Camset.Protocol.GoToPosition(CurrentPosition)
        End If
    End Sub

    ''' <summary>
    ''' Always locks every control first, then re-enables according to mode. Enabled = False
    ''' therefore locks everything during a test.
    ''' </summary>
    Sub SetupControls(ByVal Enabled As Boolean)

        TestModeAutoRadio.Enabled = False
        TestModeManualRadio.Enabled = False
        RotationAnalyserStart.Enabled = False
        RotationAnalyserSave.Enabled = False
        DirectionDown.Enabled = False
        DirectionUp.Enabled = False
        DirectionLeft.Enabled = False
        DirectionRight.Enabled = False
        DirectionLeftRight.Enabled = False
        DirectionUpDown.Enabled = False
        SpeedTrackBar.Enabled = False
        Duration10s.Enabled = False
        Duration20s.Enabled = False
        Duration1min.Enabled = False
        Duration2min.Enabled = False

        ' In auto mode only the mode choice and Start are offered. Auto runs use fixed settings
        ' and save their own report.
        If TestModeAutoRadio.Checked = True Then
            TestModeAutoRadio.Enabled = Enabled
            TestModeManualRadio.Enabled = Enabled
            RotationAnalyserStart.Enabled = Enabled
            ' Auto runs always use speed 50 and 20 s, so the slider is shown at 50 to match.
            SpeedTrackBar.Value = 50
            SpeedLabel.Text = "50%"
        Else
            TestModeAutoRadio.Enabled = Enabled
            TestModeManualRadio.Enabled = Enabled
            RotationAnalyserStart.Enabled = Enabled
            RotationAnalyserSave.Enabled = Enabled
            DirectionDown.Enabled = Enabled
            DirectionUp.Enabled = Enabled
            DirectionLeft.Enabled = Enabled
            DirectionRight.Enabled = Enabled
            DirectionLeftRight.Enabled = Enabled
            DirectionUpDown.Enabled = Enabled
            SpeedTrackBar.Enabled = Enabled
            Duration10s.Enabled = Enabled
            Duration20s.Enabled = Enabled
            Duration1min.Enabled = Enabled
            Duration2min.Enabled = Enabled
        End If

    End Sub

    Sub AppendResultsToReport()

        'Write the test conditions to the print file
        AddRichText(RotationAnalyserReport, vbCrLf & "Test Information" & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Bold, 10)
        AddRichText(RotationAnalyserReport, "    Test Direction", Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Regular, 10)
        If TestInfo.Direction = TestDown Then
            AddRichText(RotationAnalyserReport, vbTab & "Down" & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        End If
        If TestInfo.Direction = TestUp Then
            AddRichText(RotationAnalyserReport, vbTab & "Up" & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        End If
        If TestInfo.Direction = TestLeft Then
            AddRichText(RotationAnalyserReport, vbTab & "Left" & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        End If
        If TestInfo.Direction = TestRight Then
            AddRichText(RotationAnalyserReport, vbTab & "Right" & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        End If
        If TestInfo.Direction = TestLeftRight Then
            AddRichText(RotationAnalyserReport, vbTab & "Left + Right" & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        End If
        If TestInfo.Direction = TestUpDown Then
            AddRichText(RotationAnalyserReport, vbTab & "Up + Down" & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        End If
        ' The speed is taken from SpeedLabel's text, for example "50%".
        AddRichText(RotationAnalyserReport, "    Test Speed" & _
                                            vbTab & vbTab & _
                                            Format(SpeedLabel.Text) & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Regular, 10)

        AddRichText(RotationAnalyserReport, "    Max PWM", Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Regular, 10)
        AddRichText(RotationAnalyserReport, vbTab & vbTab & Format(TestInfo.MaxPWM) & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        AddRichText(RotationAnalyserReport, "    Max PWM Position", Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Regular, 10)
        AddRichText(RotationAnalyserReport, vbTab & Format(TestInfo.MaxPWMPosition) & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)

        AddRichText(RotationAnalyserReport, "    Min PWM", Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Regular, 10)
        AddRichText(RotationAnalyserReport, vbTab & vbTab & Format(TestInfo.MinPWM) & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)
        AddRichText(RotationAnalyserReport, "    Min PWM Position", Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Regular, 10)
        AddRichText(RotationAnalyserReport, vbTab & Format(TestInfo.MinPWMPosition) & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)

        AddRichText(RotationAnalyserReport, "    Average PWM", Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Regular, 10)
        AddRichText(RotationAnalyserReport, vbTab & Format(TestInfo.AveragePWM) & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Italic, 10)


        'Add PWM chart to RichEditControl
        RotationAnalyserGraph.Copy(False)
        ' The chart reaches the report through the clipboard. RotationAnalyserGraph.Copy(False)
        ' above puts the graph image there without a message, replacing whatever the clipboard
        ' held.
        Dim BitmapFormat As DataFormats.Format = DataFormats.GetFormat(DataFormats.Bitmap)
        'Write header row
        AddRichText(RotationAnalyserReport, vbCrLf & "PWM v Position" & vbCrLf, Drawing.Color.Black, _
                    HorizontalAlignment.Left, "Arial", FontStyle.Bold, 10)

        ' If the image cannot be pasted, the text part of the report is still kept.
        If RotationAnalyserReport.CanPaste(BitmapFormat) Then
            Dim nLenStart As Integer = Len(RotationAnalyserReport.Text)
            RotationAnalyserReport.Paste(BitmapFormat)
            ' Highlight the "pasted" text Set that to newly pasted image.
            RotationAnalyserReport.Select(nLenStart, Len(RotationAnalyserReport.Text) - nLenStart)
            ' Set the Alignment attribute for the Selection property of the rich text box.
            RotationAnalyserReport.SelectionAlignment = HorizontalAlignment.Center
        Else
            MessageBox.Show("The data format that you attempted to paste is not supported by this control.")
        End If

    End Sub

    'Control Speed Track Bar
    Private Sub SpeedTrackBar_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpeedTrackBar.Scroll
        'Update common speed selectors
        Camset.UpdateSpeedTrackBars(SpeedTrackBar.Value)
    End Sub

    ''' <summary>
    ''' Changing mode re-applies the enabled state for the newly chosen mode.
    ''' </summary>
    Private Sub TestModeAutoRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestModeAutoRadio.CheckedChanged
        SetupControls(True)
    End Sub

    Private Sub TestModeManualRadio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestModeManualRadio.CheckedChanged
        SetupControls(True)
    End Sub
    Private Sub RotationAnalyserStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RotationAnalyserStart.Click

        'Clear test results
        RotationAnalyserReport.Text = Nothing

        'Set test stopped flag to false
        TestStopped = False

        'Move to start point
        MICTesterStatusBarLabel.Text = "Moving MIC to Start Position"

        SetupControls(False)

        'Set up Test Speed
        Camset.UpdateSpeedTrackBars(SpeedTrackBar.Value)

        'Capture information for the test report
        Dim Duration As Integer
        ' The serial number is read from SettingsSerialNumber's text box after the request. The
        ' report title uses it only when it is numeric.
        Camset.Protocol.GetSerialNumber()
        TestInfo.SerialNumber = SettingsSerialNumber.SerialNoText.Text

        ' Left+Right starts with Left and Up+Down starts with Up. The second direction is run
        ' further down.
        If TestModeManualRadio.Checked = True Then
            '***************************************
            '*** ROTATION ANALYSER MANUAL TEST
            '***************************************

            'Manually run the test with a one off test
            If DirectionLeft.Checked = True Or DirectionLeftRight.Checked = True Then TestInfo.Direction = TestLeft
            If DirectionRight.Checked = True Then TestInfo.Direction = TestRight
            If DirectionUp.Checked = True Or DirectionUpDown.Checked = True Then TestInfo.Direction = TestUp
            If DirectionDown.Checked = True Then TestInfo.Direction = TestDown

            If Duration10s.Checked = True Then Duration = 10
            If Duration20s.Checked = True Then Duration = 20
            If Duration1min.Checked = True Then Duration = 60
            If Duration2min.Checked = True Then Duration = 120

            ' On False this exits without reaching TestComplete. When stopped from the Stop
            ' button, its handler has already re-enabled the controls.
            If CaptureData(TestInfo.Direction, Duration, SpeedTrackBar.Value) = False Then
                'If we are here it means the test has been stopped either manually by the operator clicking the 
                'stop button or automatically due to some other fault. We should tidy up at this point.
                Exit Sub
            End If
            ' The graph is cleared only once, before the first direction. The second direction's
            ' passes are then drawn over the first.
            SetupPWMvPositionGraph()
            PlotPWMvPositionGraph()

            'Reset counters to keep the tests separate
            TestInfo.MaxPWM = 0
            ' With these seeds, any PWM of 0 or more raises MaxPWM, and any of 2000 or less lowers
            ' MinPWM. If no rows fall in range, the results show 0 and 2000.
            TestInfo.MinPWM = 2000
            TestInfo.MaxPWMPosition = 0
            TestInfo.MinPWMPosition = 0
            ' Statistics for the first direction only. They are not reset before the second
            ' direction of a pair, so the reported figures cover both runs.
            CalculateMaxMinPWMs()

            If DirectionLeftRight.Checked = True Then
                TestInfo.Direction = TestRight
                If CaptureData(TestInfo.Direction, Duration, SpeedTrackBar.Value) = False Then
                    'If we are here it means the test has been stopped either manually by the operator clicking the 
                    'stop button or automatically due to some other fault. We should tidy up at this point.
                    Exit Sub
                End If
                PlotPWMvPositionGraph()

                'Make sure LEFT+RIGHT is placed in the report template as this will cause the report to look at the
                'first two passes
                CalculateMaxMinPWMs()
                ' Set only after plotting and statistics, because those branch on the single
                ' directions. The combined value is meant only for the report heading.
                TestInfo.Direction = TestLeftRight
            End If

            If DirectionUpDown.Checked = True Then
                TestInfo.Direction = TestDown
                If CaptureData(TestInfo.Direction, Duration, SpeedTrackBar.Value) = False Then
                    'If we are here it means the test has been stopped either manually by the operator clicking the 
                    'stop button or automatically due to some other fault. We should tidy up at this point.
                    Exit Sub
                End If
                PlotPWMvPositionGraph()

                'Make sure UP+DOWN is placed in the report template as this will cause the report to look at the
                'first two passes
                CalculateMaxMinPWMs()
                ' Set only after plotting and CalculateMaxMinPWMs. Those pick the tilt table only
                ' for TestUp or TestDown, so TestUpDown would send them to the pan data.
                TestInfo.Direction = TestUpDown
            End If

            'Show the test results
            TestResultsMaxPWMLabel.Text = ": " & Format(TestInfo.MaxPWM)
            TestResultsMaxPWMPositionLabel.Text = ": " & Format(TestInfo.MaxPWMPosition)
            TestResultsMinPWMLabel.Text = ": " & Format(TestInfo.MinPWM)
            TestResultsMinPWMPositionLabel.Text = ": " & Format(TestInfo.MinPWMPosition)
            TestResultsAveragePWMLabel.Text = ": " & Format(TestInfo.AveragePWM)

        Else
            '***************************************
            '*** ROTATION ANALYSER AUTO TEST
            '***************************************

            Camset.SaveDialog.Filter = "Word Document |*.doc"
            Camset.SaveDialog.DefaultExt = "doc"
            Camset.SaveDialog.Title = "Save a Test Report"
            'This should save the file into the Test Reports folder.
            Camset.SaveDialog.FileName = ""
            Camset.SaveDialog.InitialDirectory = Application.StartupPath & "\Test Reports\"
            ' The file name is chosen before the runs so the report can be saved without asking
            ' again. Cancelling skips every run and falls through to TestComplete, which
            ' re-enables the controls.
            If Camset.SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                'We need to do two left/right tests with a pause in between for data analysis

                'Test One, we are in the middle of the tilt angle ...
                'Run a test in the left direction at an easy speed 
                TestInfo.Direction = 0

                ' Auto runs ignore the slider and duration choices and always use 20 s at speed
                ' 50.
                If CaptureData(TestInfo.Direction, 20, 50) = False Then
                    'If we are here it means the test has been stopped either manually by the operator clicking the 
                    'stop button or automatically due to some other fault. We should tidy up at this point.
                    Exit Sub
                End If
                SetupPWMvPositionGraph()
                PlotPWMvPositionGraph()

                'Reset counters to keep the tests separate
                TestInfo.MaxPWM = 0
                TestInfo.MinPWM = 2000
                TestInfo.MaxPWMPosition = 0
                TestInfo.MinPWMPosition = 0
                CalculateMaxMinPWMs()

                'Test Two, we are in the middle of the tilt angle ...
                'Switch to Right and run the same test
                TestInfo.Direction = 1

                'Run a test in the right direction at an easy speed, 
                If CaptureData(TestInfo.Direction, 20, 50) = False Then
                    'If we are here it means the test has been stopped either manually by the operator clicking the 
                    'stop button or automatically due to some other fault. We should tidy up at this point.
                    Exit Sub
                End If
                PlotPWMvPositionGraph()
                CalculateMaxMinPWMs()

                'Make sure LEFT+RIGHT is placed in the report template as this will cause the report to look at the
                'first two passes
                TestInfo.Direction = 4
                ' Any report text from before this point is discarded. The left+right section is
                ' written straight after.
                RotationAnalyserReport.Text = Nothing
                If IsNumeric(TestInfo.SerialNumber) Then
                    AddRichText(RotationAnalyserReport, "MIC Rotation Analyser Results :: " & _
                                TestInfo.SerialNumber & vbCrLf, Drawing.Color.Black, _
                                HorizontalAlignment.Center, "Arial", FontStyle.Regular, 12)
                Else
                    AddRichText(RotationAnalyserReport, "MIC Rotation Analyser Results" & vbCrLf, Drawing.Color.Black, _
                                HorizontalAlignment.Center, "Arial", FontStyle.Regular, 12)
                End If
                'Now write the left/right test results
                AppendResultsToReport()

                'Test Three ...
                'Run a test in the up direction at the same speed 
                TestInfo.Direction = 2
                If CaptureData(TestInfo.Direction, 20, 50) = False Then
                    'If we are here it means the test has been stopped either manually by the operator clicking the 
                    'stop button or automatically due to some other fault. We should tidy up at this point.
                    Exit Sub
                End If

                ' Clearing the graph here is why the left+right results had to be appended first.
                ' AppendResultsToReport copies whatever the graph shows at that moment.
                SetupPWMvPositionGraph()
                PlotPWMvPositionGraph()
                'Reset counters to keep the tests separate
                TestInfo.MaxPWM = 0
                TestInfo.MinPWM = 2000
                TestInfo.MaxPWMPosition = 0
                TestInfo.MinPWMPosition = 0
                CalculateMaxMinPWMs()

                'Test Four ...
                'Switch to Down and run the same test
                TestInfo.Direction = 3

                'Run a test in the down direction at an easy speed, 
                If CaptureData(TestInfo.Direction, 20, 50) = False Then
                    'If we are here it means the test has been stopped either manually by the operator clicking the 
                    'stop button or automatically due to some other fault. We should tidy up at this point.
                    Exit Sub
                End If
                PlotPWMvPositionGraph()
                CalculateMaxMinPWMs()

                'Make sure UP+DOWN is placed in the report template as this will cause the report to look at the
                'first two passes
                TestInfo.Direction = 5
                'Add the data to the report
                AppendResultsToReport()

                'Save the report contents to a file
                RotationAnalyserReport.SaveFile(Camset.SaveDialog.FileName, RichTextBoxStreamType.RichText)
                ' Printing uses the shell "print" verb on the saved file. Any failure to start
                ' that process goes to PrintError.
                If MsgBox("Print results to default printer?", vbYesNo, "Print Results") = MsgBoxResult.Yes Then
                    'Start a WINWORD printing process
                    On Error GoTo PrintError
                    Dim PrintInfo As New System.Diagnostics.ProcessStartInfo
                    With PrintInfo
                        .UseShellExecute = True
                        .Verb = "print"
                        .WindowStyle = ProcessWindowStyle.Hidden
                        .FileName = Camset.SaveDialog.FileName
                    End With
                    System.Diagnostics.Process.Start(PrintInfo)
                    On Error GoTo 0
                End If
            End If
        End If

' Reached by normal fall-through as well as from PrintError, so the status text and controls are
' restored either way.
TestComplete:
        MICTesterStatusBarLabel.Text = "Test Complete"
        SetupControls(True)
        Exit Sub

PrintError:
        MsgBox("Error printing document, check:" & vbCrLf & _
                "    - Microsoft Word is installed" & vbCrLf & _
                "    - The default printer is switched on" & vbCrLf & _
                "    - The file location and name is valid", MsgBoxStyle.OkOnly, "Error")
        GoTo TestComplete

    End Sub

    ''' <summary>
    ''' Clears both flags' counterparts: RunPotTest ends the capture loop, and TestStopped covers
    ''' the positioning wait before RunPotTest is set.
    ''' </summary>
    Private Sub RotationAnalyserStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RotationAnalyserStop.Click
        'Stop the test
        Camset.RunPotTest = False

        'Set the test stopped flag to true
        TestStopped = True

        SetupControls(True)
    End Sub

    ''' <summary>
    ''' Rebuilds the report from the current TestInfo and whatever the graph currently shows, so it
    ''' holds the most recent results.
    ''' </summary>
    Private Sub RotationAnalyserSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RotationAnalyserSave.Click
        'Clear down results printed file
        RotationAnalyserReport.Text = Nothing

        If IsNumeric(TestInfo.SerialNumber) Then
            AddRichText(RotationAnalyserReport, "MIC Rotation Analyser Results :: " & _
                        TestInfo.SerialNumber & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Center, "Arial", FontStyle.Regular, 12)
        Else
            AddRichText(RotationAnalyserReport, "MIC Rotation Analyser Results" & vbCrLf, Drawing.Color.Black, _
                        HorizontalAlignment.Center, "Arial", FontStyle.Regular, 12)
        End If

        AppendResultsToReport()

        'Save the test data stored in the Output grid
        Camset.SaveDialog.Filter = "Word Document |*.doc"
        Camset.SaveDialog.DefaultExt = "doc"
        Camset.SaveDialog.Title = "Save a Test Report"
        'This should save the file into the Test Reports folder.
        Camset.SaveDialog.FileName = ""
        Camset.SaveDialog.InitialDirectory = Application.StartupPath & "\Test Reports\"
        If Camset.SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Error trapping covers only saving and printing, not building the report above.
            On Error GoTo SaveError
            RotationAnalyserReport.SaveFile(Camset.SaveDialog.FileName, RichTextBoxStreamType.RichText)

            If MsgBox("Print results to default printer?", vbYesNo, "Print Results") = MsgBoxResult.Yes Then
                'Start a WINWORD printing process
                On Error GoTo PrintError
                Dim PrintInfo As New System.Diagnostics.ProcessStartInfo
                With PrintInfo
                    .UseShellExecute = True
                    .Verb = "print"
                    .WindowStyle = ProcessWindowStyle.Hidden
                    .FileName = Camset.SaveDialog.FileName
                End With
                System.Diagnostics.Process.Start(PrintInfo)
                On Error GoTo 0
            End If
        End If
        ' Keeps a successful save from running into the error handlers below.
        Exit Sub

PrintError:
        MsgBox("Error printing document, check:" & vbCrLf & _
                "    - Microsoft Word is installed" & vbCrLf & _
                "    - The default printer is switched on" & vbCrLf & _
                "    - The file location and name is valid", MsgBoxStyle.OkOnly, "Error")
        On Error GoTo 0
        Exit Sub
SaveError:
        MsgBox("Error saving file, ensure file is not already open and the filename chosen is valid", MsgBoxStyle.OkOnly, "Error")
        On Error GoTo 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so the form sees keys before its controls. Keys typed into text or
    ''' selection controls are not sent as PTZ moves.
    ''' </summary>
    Private Sub RotationAnalyser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'If the user is typing in a textbox then dont process the key presses for the PTZ control
        If TypeOf Me.ActiveControl Is TextBox Or _
            TypeOf Me.ActiveControl Is RichTextBox Or _
            TypeOf Me.ActiveControl Is Form Or _
            TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        End If
        'process the key presses for the PTZ control
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    ''' <summary>
    ''' Uses the same filter as KeyDown, so every move started by a key press gets its matching
    ''' key-up.
    ''' </summary>
    Private Sub RotationAnalyser_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        'If the user is typing in a textbox then dont process the key presses for the PTZ control
        If TypeOf Me.ActiveControl Is TextBox Or _
            TypeOf Me.ActiveControl Is RichTextBox Or _
            TypeOf Me.ActiveControl Is Form Or _
            TypeOf Me.ActiveControl Is ComboBox Then
            Exit Sub
        End If
        'process the key up events for the PTZ control
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub
End Class
