''' <summary>
''' Runs a pan/tilt potentiometer test through the shared Camset object, then plots and tabulates
''' each reading. The Start button clears the serial buffers and the two output tables, raises
''' Camset.RunPotTest and enables the timer. The timer's first tick disables the timer and keeps
''' calling Camset.Protocol.PotTest until the Stop button clears that flag. PlotGraph and
''' WritePotTestToXML take the same twelve per-reading values: the first adds one point to each of
''' eleven curves, and the second adds a row to the pan table and a row to the tilt table. PlotGraph
''' finds curves by position in the curve list, so it depends on the order AddPotTestCurves creates
''' them, and it depends on the second Y2 axis that SetupPotTestGraph adds.
''' </summary>
Public Class MotorTestMain

    ''' <summary>
    ''' Tracks which child form is docked in ControlsPanel; it is compared with MotorTest.PTZ and
    ''' MotorTest.Settings and is switched between them by the sub-control button.
    ''' </summary>
    Public PotTestSubControl As Integer

    Private Sub PotTestTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PotTestTimer.Tick

        ' The timer is turned off first because one tick runs the whole test inside the loop
        ' below, and a second tick must not start a nested loop.
        PotTestTimer.Enabled = False
        Do While Camset.RunPotTest
            Camset.Protocol.PotTest()
            ' DoEvents lets the form handle clicks and repaints between PotTest calls. Without it
            ' the Stop button could never run, RunPotTest would stay True and the loop would not
            ' end.
            Application.DoEvents()
        Loop

    End Sub



    Private Sub PotTestStartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestStartButton.Click
        ' Old bytes left in the serial buffers are discarded so the first PotTest call does not
        ' read replies from an earlier exchange.
        Camset.ClearSerialPortBuffers()
        Camset.Graphic.Clear(Color.White)
        ' Builds the pan and tilt tables with six identical column names. WritePotTestToXML writes
        ' to these names, so all three places must stay in step (ResetPotTestPWMStatstics builds
        ' the same tables).
        Camset.PotTestOutput.Tables.Clear()
        Camset.PotTestOutput.Tables.Add("Pan Pot Test Data")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Reading")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Position")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("PWM")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Min PWM")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Max PWM")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Average PWM")
        Camset.PotTestOutput.Tables.Add("Tilt Pot Test Data")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Reading")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Position")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("PWM")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Min PWM")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Max PWM")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Average PWM")
        ' The tick loop tests this flag before each PotTest call, so it has to be True before
        ' polling starts or the loop would exit at once.
        Camset.RunPotTest = True
        Camset.Protocol.SetPotTestControl(0)
        ' The loop starts when this timer first ticks, which is not inside this click handler.
        PotTestTimer.Enabled = True

    End Sub

    Private Sub PotTestStopTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestStopTestButton.Click
        ' Only lowers the flag. The tick loop exits at its next check, after the current PotTest
        ' call returns. The timer is still disabled, so a new run needs the Start button.
        Camset.RunPotTest = False
    End Sub

    ''' <summary>
    ''' Empties the plot and restarts the x window at 0–200, the same width PlotGraph scrolls with.
    ''' PotTestReading is reset to 0 so new points start at the left edge. Statistics and recorded
    ''' table rows are left as they are.
    ''' </summary>
    Public Sub ClearPotTestPlot()
        Dim xAxis As ZedGraph.Axis = Me.MotorTestGraphPane.GraphPane.XAxis
        xAxis.Scale.Min = 0
        xAxis.Scale.Max = 200

        Me.MotorTestGraphPane.GraphPane.CurveList.Clear()
        Camset.PotTestReading = 0
        ' Curves are created again, not just emptied, so PlotGraph's index lookups find all eleven
        ' curves in the expected order.
        AddPotTestCurves()
        ' AxisChange recalculates the scales for the new range, and Invalidate asks the control to
        ' repaint.
        Me.MotorTestGraphPane.AxisChange()
        Me.MotorTestGraphPane.Invalidate()
    End Sub

    Private Sub PotTestClearButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestClearButton.Click
        ClearPotTestPlot()
    End Sub

    Private Sub PotTestResetAverages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestResetMeasurementsButton.Click
        ResetPotTestPWMStatstics()
    End Sub

    ''' <summary>
    ''' Minimums start at 10000 and maximums at 0, the far ends of the range, so a running min/max
    ''' comparison on them is overtaken by any real sample between those values. Count and totals
    ''' are zeroed together so an average taken as total over count starts fresh, not mixed with
    ''' earlier samples.
    ''' </summary>
    Public Sub ResetPotTestPWMStatstics()

        Camset.MinPanPWM = 10000
        Camset.MaxPanPWM = 0
        Camset.MinTiltPWM = 10000
        Camset.MaxTiltPWM = 0
        Camset.PWMCount = 0
        Camset.PanPWMTotal = 0
        Camset.TiltPWMTotal = 0
        Camset.AveragePanPWM = 0
        Camset.AverageTiltPWM = 0

        ' Recorded rows are also dropped, so the tables cover the same span as the reset
        ' statistics.
        Camset.PotTestOutput.Tables.Clear()
        Camset.PotTestOutput.Tables.Add("Pan Pot Test Data")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Reading")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Position")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("PWM")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Min PWM")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Max PWM")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Columns.Add("Average PWM")
        Camset.PotTestOutput.Tables.Add("Tilt Pot Test Data")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Reading")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Position")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("PWM")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Min PWM")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Max PWM")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Columns.Add("Average PWM")

    End Sub

    ''' <summary>
    ''' Sets up the graph once. Panning and zooming are horizontal only, and each Y axis keeps its
    ''' fixed range.
    ''' </summary>
    Public Sub SetupPotTestGraph()  'setup graph characteristics
        Dim myPane As ZedGraph.GraphPane = Me.MotorTestGraphPane.GraphPane
        Me.MotorTestGraphPane.IsShowHScrollBar = True
        Me.MotorTestGraphPane.IsAutoScrollRange = True
        Me.MotorTestGraphPane.IsEnableHPan = True
        Me.MotorTestGraphPane.IsEnableHZoom = True
        Me.MotorTestGraphPane.IsEnableVPan = False
        Me.MotorTestGraphPane.IsEnableVZoom = False
        ' No drag zoom on Linux: Mono lacks the gdi32 calls of ZedGraph's zoom frame.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Me.MotorTestGraphPane.ZoomButtons = MouseButtons.None

        myPane.Fill = New ZedGraph.Fill(Color.FromArgb(240, 240, 240), Color.FromArgb(240, 240, 240), 45.0F)
        myPane.Title.IsVisible = False
        myPane.Legend.Position = ZedGraph.LegendPos.TopCenter
        myPane.Legend.Border.IsVisible = False
        myPane.Legend.Fill = New ZedGraph.Fill(Color.FromArgb(240, 240, 240), Color.FromArgb(240, 240, 240), 45.0F)
        myPane.Border.IsVisible = False

        myPane.Chart.Fill = New ZedGraph.Fill(Color.LightGray, Color.WhiteSmoke, 90.0F)

        myPane.XAxis.Title.Text = "Reading"
        myPane.XAxis.MajorGrid.IsVisible = True
        myPane.XAxis.MinorGrid.IsVisible = False
        ' The 0–200 start window has the same width PlotGraph keeps when it scrolls and
        ' ClearPotTestPlot uses when it resets.
        myPane.XAxis.Scale.Min = 0
        myPane.XAxis.Scale.Max = 200
        myPane.XAxis.Scale.MajorStepAuto = True

        myPane.YAxis.Title.Text = "PWM"
        myPane.YAxis.MajorGrid.IsVisible = True
        myPane.YAxis.MinorGrid.IsVisible = False
        ' PWM curves use the left axis, fixed at 0–1100.
        myPane.YAxis.Scale.Min = 0
        myPane.YAxis.Scale.Max = 1100
        myPane.YAxis.MajorTic.IsOpposite = False
        myPane.YAxis.MinorTic.IsOpposite = False

        myPane.Y2Axis.Title.Text = "Position"
        myPane.Y2Axis.IsVisible = True
        myPane.Y2Axis.Title.IsVisible = True
        myPane.Y2Axis.Title.IsVisible = True
        myPane.Y2Axis.MajorTic.IsOpposite = False
        myPane.Y2Axis.MinorTic.IsOpposite = False
        ' Position curves use the first Y2 axis (index 0), fixed at 0–4100.
        myPane.Y2Axis.Scale.Min = 0
        myPane.Y2Axis.Scale.Max = 4100

        ' A second right-hand axis (index 1 in Y2AxisList) for the PSU curve, from 10 to 25 V.
        ' AddPotTestCurves points the PSULevel curve at this index.
        Dim myAxis As New ZedGraph.Y2Axis("PSU Level (V)")
        myAxis.IsVisible = True
        myPane.Y2AxisList.Add(myAxis)
        myAxis.MajorTic.IsInside = False
        myAxis.MinorTic.IsInside = False
        myAxis.MajorTic.IsOpposite = False
        myAxis.MinorTic.IsOpposite = False

        ' Inside alignment keeps the extra axis's scale labels from colliding with the first Y2
        ' axis.
        myAxis.Scale.Align = ZedGraph.AlignP.Inside
        myAxis.Scale.Min = 10
        myAxis.Scale.Max = 25

        Me.MotorTestGraphPane.AxisChange()

        ' Curves are added after the axes exist, so the PSU curve's YAxisIndex 1 refers to the
        ' axis just added.
        AddPotTestCurves()

        ' Only these four traces are switched on here. The min, max, average and PSU checkboxes
        ' keep whatever state they already had.
        MotorTestSettings.MotorTestTracesCheckPanPosition.Checked = True
        MotorTestSettings.MotorTestTracesCheckTiltPosition.Checked = True
        MotorTestSettings.MotorTestTracesCheckPanPWM.Checked = True
        MotorTestSettings.MotorTestTracesCheckTiltPWM.Checked = True

    End Sub

    ''' <summary>
    ''' The order here is a contract: PlotGraph reads curves by index 0–10 as Pan Position, Pan PWM,
    ''' Min, Max and Average Pan PWM, Tilt Position, Tilt PWM, Min, Max and Average Tilt PWM, then
    ''' PSULevel. Reordering or inserting a curve sends values to the wrong trace.
    ''' </summary>
    Public Sub AddPotTestCurves()
        Dim myPane As ZedGraph.GraphPane = Me.MotorTestGraphPane.GraphPane
        Me.MotorTestGraphPane.GraphPane.CurveList.Clear()

        Dim myCurve4 As ZedGraph.LineItem
        ' Each rolling list holds the newest 5000 points and overwrites the oldest, so memory
        ' stays bounded during a long test. That is 25 windows of 200 readings.
        Dim list4 As New ZedGraph.RollingPointPairList(5000)
        myCurve4 = myPane.AddCurve("Pan Position", list4, Color.Gray, ZedGraph.SymbolType.None)
        ' Position values are measured against the 0–4100 Y2 axis, not the PWM axis.
        myCurve4.IsY2Axis = True

        Dim myCurve3 As ZedGraph.LineItem
        Dim list3 As New ZedGraph.RollingPointPairList(5000)
        myCurve3 = myPane.AddCurve("Pan PWM", list3, Color.DodgerBlue, ZedGraph.SymbolType.None)

        Dim myCurve5 As ZedGraph.LineItem
        Dim list5 As New ZedGraph.RollingPointPairList(5000)
        myCurve5 = myPane.AddCurve("Min Pan PWM", list5, Color.Maroon, ZedGraph.SymbolType.None)

        Dim myCurve6 As ZedGraph.LineItem
        Dim list6 As New ZedGraph.RollingPointPairList(5000)
        myCurve6 = myPane.AddCurve("Max Pan PWM", list6, Color.Red, ZedGraph.SymbolType.None)

        Dim myCurve7 As ZedGraph.LineItem
        Dim list7 As New ZedGraph.RollingPointPairList(5000)
        myCurve7 = myPane.AddCurve("Average Pan PWM", list7, Color.Orange, ZedGraph.SymbolType.None)

        Dim myCurve8 As ZedGraph.LineItem
        Dim list8 As New ZedGraph.RollingPointPairList(5000)
        myCurve8 = myPane.AddCurve("Tilt Position", list8, Color.Peru, ZedGraph.SymbolType.None)
        myCurve8.IsY2Axis = True

        Dim myCurve10 As ZedGraph.LineItem
        Dim list10 As New ZedGraph.RollingPointPairList(5000)
        myCurve10 = myPane.AddCurve("Tilt PWM", list10, Color.LimeGreen, ZedGraph.SymbolType.None)

        Dim myCurve12 As ZedGraph.LineItem
        Dim list12 As New ZedGraph.RollingPointPairList(5000)
        myCurve12 = myPane.AddCurve("Min Tilt PWM", list12, Color.Maroon, ZedGraph.SymbolType.None)

        Dim myCurve13 As ZedGraph.LineItem
        Dim list13 As New ZedGraph.RollingPointPairList(5000)
        myCurve13 = myPane.AddCurve("Max Tilt PWM", list13, Color.Red, ZedGraph.SymbolType.None)

        Dim myCurve14 As ZedGraph.LineItem
        Dim list14 As New ZedGraph.RollingPointPairList(5000)
        myCurve14 = myPane.AddCurve("Average Tilt PWM", list14, Color.Orange, ZedGraph.SymbolType.None)

        Dim myCurve11 As ZedGraph.LineItem
        Dim list11 As New ZedGraph.RollingPointPairList(5000)
        myCurve11 = myPane.AddCurve("PSULevel", list11, Color.Black, ZedGraph.SymbolType.None)
        myCurve11.IsY2Axis = True
        ' Index 1 selects the PSU voltage axis that SetupPotTestGraph adds after the default Y2
        ' axis.
        myCurve11.YAxisIndex = 1
    End Sub

    ''' <summary>
    ''' Adds one point per curve at x = Reading, shows or hides each curve from its checkbox, and
    ''' slides the x window to follow the newest reading.
    ''' </summary>
    Public Sub PlotGraph(ByVal Reading As Integer, ByVal PanPos As Integer, ByVal PanPWM As Integer, ByVal MinPanPWM As Integer, _
        ByVal MaxPanPWM As Integer, ByVal AveragePanPWM As Integer, ByVal TiltPos As Integer, ByVal TiltPWM As Integer, ByVal MinTiltPWM As Integer, _
        ByVal MaxTiltPWM As Integer, ByVal AverageTiltPWM As Integer, ByVal PSU As Single)

        ' In MIC tester mode nothing is plotted, though the caller may still record the values
        ' elsewhere.
        If Camset.PotTestMICTester Then Exit Sub

        ' This guard only covers an empty list. The Item lookups below need all eleven curves that
        ' AddPotTestCurves creates.
        If Me.MotorTestGraphPane.GraphPane.CurveList.Count <= 0 Then Return
        Dim myCurve As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(0) ' Get the first CurveItem in the graph
        Dim myCurve2 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(1) ' Get the second CurveItem in the graph
        Dim myCurve500 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(2)
        Dim myCurve501 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(3)
        Dim myCurve502 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(4)

        Dim myCurve503 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(5)
        Dim myCurve504 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(6)
        Dim myCurve505 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(7)
        Dim myCurve506 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(8)
        Dim myCurve507 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(9)

        Dim myList As ZedGraph.IPointListEdit = myCurve.Points
        Dim myList2 As ZedGraph.IPointListEdit = myCurve2.Points
        Dim myList500 As ZedGraph.IPointListEdit = myCurve500.Points
        Dim myList501 As ZedGraph.IPointListEdit = myCurve501.Points
        Dim myList502 As ZedGraph.IPointListEdit = myCurve502.Points

        Dim myList503 As ZedGraph.IPointListEdit = myCurve503.Points
        Dim myList504 As ZedGraph.IPointListEdit = myCurve504.Points
        Dim myList505 As ZedGraph.IPointListEdit = myCurve505.Points
        Dim myList506 As ZedGraph.IPointListEdit = myCurve506.Points
        Dim myList507 As ZedGraph.IPointListEdit = myCurve507.Points

        ' Points are added whether or not a trace is checked, so unchecking hides a curve's whole
        ' history and checking it again shows it with no gap.
        myList.Add(Reading, PanPos)
        If MotorTestSettings.MotorTestTracesCheckPanPosition.Checked Then
            myCurve.IsVisible = True
        Else
            myCurve.IsVisible = False
        End If

        myList2.Add(Reading, PanPWM)
        If MotorTestSettings.MotorTestTracesCheckPanPWM.Checked Then
            myCurve2.IsVisible = True
        Else
            myCurve2.IsVisible = False
        End If

        myList500.Add(Reading, MinPanPWM)
        If MotorTestSettings.MotorTestTracesCheckMinPanPWM.Checked Then
            myCurve500.IsVisible = True
        Else
            myCurve500.IsVisible = False
        End If

        myList501.Add(Reading, MaxPanPWM)
        If MotorTestSettings.MotorTestTracesCheckMaxPanPWM.Checked Then
            myCurve501.IsVisible = True
        Else
            myCurve501.IsVisible = False
        End If

        myList502.Add(Reading, AveragePanPWM)
        If MotorTestSettings.MotorTestTracesCheckAveragePanPWM.Checked Then
            myCurve502.IsVisible = True
        Else
            myCurve502.IsVisible = False
        End If

        myList503.Add(Reading, TiltPos)
        If MotorTestSettings.MotorTestTracesCheckTiltPosition.Checked Then
            myCurve503.IsVisible = True
        Else
            myCurve503.IsVisible = False
        End If

        myList504.Add(Reading, TiltPWM)
        If MotorTestSettings.MotorTestTracesCheckTiltPWM.Checked Then
            myCurve504.IsVisible = True
        Else
            myCurve504.IsVisible = False
        End If

        myList505.Add(Reading, MinTiltPWM)
        If MotorTestSettings.MotorTestTracesCheckMinTiltPWM.Checked Then
            myCurve505.IsVisible = True
        Else
            myCurve505.IsVisible = False
        End If

        myList506.Add(Reading, MaxTiltPWM)
        If MotorTestSettings.MotorTestTracesCheckMaxTiltPWM.Checked Then
            myCurve506.IsVisible = True
        Else
            myCurve506.IsVisible = False
        End If

        myList507.Add(Reading, AverageTiltPWM)
        If MotorTestSettings.MotorTestTracesCheckAverageTiltPWM.Checked Then
            myCurve507.IsVisible = True
        Else
            myCurve507.IsVisible = False
        End If

        Dim myCurve509 As ZedGraph.LineItem = Me.MotorTestGraphPane.GraphPane.CurveList.Item(10)
        Dim myList509 As ZedGraph.IPointListEdit = myCurve509.Points
        ' PSU is a Single and is plotted against the voltage axis through this curve's YAxisIndex.
        myList509.Add(Reading, PSU)
        If MotorTestSettings.MotorTestTracesCheckPSULevel.Checked Then
            myCurve509.IsVisible = True
        Else
            myCurve509.IsVisible = False
        End If

        Dim xScale As ZedGraph.Scale = Me.MotorTestGraphPane.GraphPane.XAxis.Scale
        ' Scrolls once the reading comes within one major step of the right edge. Example: Max 200
        ' and MajorStep 20; Reading 181 is greater than 180, so Max becomes 201 and Min becomes 1.
        ' The window stays 200 wide with the newest point one step from the right.
        If Reading > xScale.Max - xScale.MajorStep Then
            xScale.Max = Reading + xScale.MajorStep
            xScale.Min = xScale.Max - 200
        End If

        ' AxisChange lets the auto major step be recalculated for the new range before the control
        ' repaints.
        Me.MotorTestGraphPane.AxisChange()

        Me.MotorTestGraphPane.Invalidate()

    End Sub

    ''' <summary>
    ''' Shows the data values under the mouse pointer for each axis in the labels next to the graph.
    ''' </summary>
    Private Function PotTestGraphPane_MouseMoveEvent(ByVal sender As ZedGraph.ZedGraphControl, ByVal e As MouseEventArgs) As Boolean Handles MotorTestGraphPane.MouseMoveEvent

        Dim mousePt As New PointF(e.X, e.Y)
        Dim pane As ZedGraph.GraphPane = sender.MasterPane.FindChartRect(mousePt)

        If Not pane Is Nothing Then
            ' Pane.ReverseTransform gives you floating-point "user" coordinates
            ' based on the location of a screen point.  However, in this case, there
            ' are two Y axes, and the
            ' ZedGraphControl doesn't know which one you are interested in matching
            ' up to the mouse point.  So, choose the Y Axis that
            ' you care about and pass it as an argument to this function.  In this
            ' case, note that e.Y (from the mouse event) is passed as
            ' the screen point for both Y2 Axis transforms.  We only
            ' have one screen point, from the mouse event.  However, since this point
            ' is only along one of the axes, the
            ' transform actually happens along a line from this point, parallel to
            ' the axis you specified.  Thus, e.Y is not really tracking
            ' along the Y axis, but rather just provides a screen location along a line
            ' from which we obtain the Y axis coordinate value.
            Dim x, y, y2, y3 As Double
            ' This overload converts against the primary Y axis, so y is in PWM units.
            pane.ReverseTransform(mousePt, x, y)
            ' Y2 axis index 0 gives the position value at the same screen point.
            pane.ReverseTransform(mousePt, False, True, 0, x, y2)
            ' Y2 axis index 1 gives the PSU voltage, which is shown with one decimal because its
            ' range is only 10–25.
            pane.ReverseTransform(mousePt, False, True, 1, x, y3)

            MotorTestMousePointReadingLabel.Text = ": " & x.ToString("f0")
            MotorTestMousePointPWMLabel.Text = ": " & y.ToString("f0")
            MotorTestMousePointPositionLabel.Text = ": " & y2.ToString("f0")
            MotorTestMousePointPSULabel.Text = ": " & y3.ToString("f1")
        Else
            ' Outside the chart area the labels reset to zero instead of keeping stale values.
            MotorTestMousePointReadingLabel.Text = ": 0"
            MotorTestMousePointPWMLabel.Text = ": 0"
            MotorTestMousePointPositionLabel.Text = ": 0"
            MotorTestMousePointPSULabel.Text = ": 0"
        End If

        Return False 'return false as we don't change the display here

    End Function

    Private Sub PotTestSaveData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestSaveData.Click
        ' Only the plot image is saved here; the pan and tilt tables are not written.
        MotorTestGraphPane.SaveAs("Pot Test Plot.jpg")
    End Sub

    ''' <summary>
    ''' Adds one row to each of the pan and tilt tables. The PSU argument is accepted but not
    ''' stored. Both tables must already exist (Start or ResetPotTestPWMStatstics creates them), or
    ''' the table lookups return nothing.
    ''' </summary>
    Public Sub WritePotTestToXML(ByVal Reading As Integer, ByVal PanPos As Integer, ByVal PanPWM As Integer, ByVal MinPanPWM As Integer, _
    ByVal MaxPanPWM As Integer, ByVal AveragePanPWM As Integer, ByVal TiltPos As Integer, ByVal TiltPWM As Integer, ByVal MinTiltPWM As Integer, _
    ByVal MaxTiltPWM As Integer, ByVal AverageTiltPWM As Integer, ByVal PSU As Single)

        Dim row As DataRow
        row = Camset.PotTestOutput.Tables("Pan Pot Test Data").NewRow()
        ' Format with an empty pattern turns each integer into its plain string, matching the
        ' untyped (String) columns.
        row.Item("Reading") = Format(Reading, "")
        row.Item("Position") = Format(PanPos, "")
        row.Item("PWM") = Format(PanPWM, "")
        row.Item("Min PWM") = Format(MinPanPWM, "")
        row.Item("Max PWM") = Format(MaxPanPWM, "")
        row.Item("Average PWM") = Format(AveragePanPWM, "")
        Camset.PotTestOutput.Tables("Pan Pot Test Data").Rows.Add(row)

        row = Camset.PotTestOutput.Tables("Tilt Pot Test Data").NewRow()
        row.Item("Reading") = Format(Reading, "")
        row.Item("Position") = Format(TiltPos, "")
        row.Item("PWM") = Format(TiltPWM, "")
        row.Item("Min PWM") = Format(MinTiltPWM, "")
        row.Item("Max PWM") = Format(MaxTiltPWM, "")
        row.Item("Average PWM") = Format(AverageTiltPWM, "")
        Camset.PotTestOutput.Tables("Tilt Pot Test Data").Rows.Add(row)

    End Sub

    ''' <summary>
    ''' Swaps which child form is hosted in ControlsPanel. The button text then names the panel the
    ''' next click will show.
    ''' </summary>
    Private Sub PotTestSubControlButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MotorTestSubControlButton.Click

        ' Only MotorTest.PTZ and MotorTest.Settings are handled; any other value leaves the panel
        ' and the button text unchanged.
        If PotTestSubControl = MotorTest.PTZ Then
            ControlsPanel.Controls.Remove(MotorTestPTZ)
            ' A Form must have TopLevel turned off before it can be added as a child control;
            ' WinForms rejects adding a top-level form.
            MotorTestSettings.TopLevel = False
            ControlsPanel.Controls.Add(MotorTestSettings)
            MotorTestSettings.Show()
            PotTestSubControl = MotorTest.Settings
            MotorTestSubControlButton.Text = "PTZ Controls"
        ElseIf PotTestSubControl = MotorTest.Settings Then
            ControlsPanel.Controls.Remove(MotorTestSettings)
            MotorTestPTZ.TopLevel = False
            ControlsPanel.Controls.Add(MotorTestPTZ)
            MotorTestPTZ.Show()
            PotTestSubControl = MotorTest.PTZ
            MotorTestSubControlButton.Text = "Plot Settings"
        End If

    End Sub


    ''' <summary>
    ''' Forwards key presses to Camset unless focus is in a text box, rich text box, combo box or a
    ''' form, so typing there is not also decoded as a command.
    ''' </summary>
    Private Sub PotTestMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If TypeOf Me.ActiveControl Is TextBox Or _
        TypeOf Me.ActiveControl Is RichTextBox Or _
        TypeOf Me.ActiveControl Is Form Or _
        TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyDownEvent(e.KeyCode, e.Shift)
    End Sub

    ''' <summary>
    ''' Uses the same filter as KeyDown. A key pressed inside a text box and released after focus
    ''' moves elsewhere reaches DecodeKeyUpEvent without a matching down event.
    ''' </summary>
    Private Sub PotTestMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If TypeOf Me.ActiveControl Is TextBox Or _
        TypeOf Me.ActiveControl Is RichTextBox Or _
        TypeOf Me.ActiveControl Is Form Or _
        TypeOf Me.ActiveControl Is ComboBox Then Exit Sub
        Camset.DecodeKeyUpEvent(e.KeyCode, e.Shift)
    End Sub

End Class
