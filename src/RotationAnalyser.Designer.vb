<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RotationAnalyser
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.RotationAnalyserGraph = New ZedGraph.ZedGraphControl
        Me.SpeedLabel = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Duration2min = New System.Windows.Forms.RadioButton
        Me.Duration20s = New System.Windows.Forms.RadioButton
        Me.Duration10s = New System.Windows.Forms.RadioButton
        Me.Duration1min = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DirectionUpDown = New System.Windows.Forms.RadioButton
        Me.DirectionLeftRight = New System.Windows.Forms.RadioButton
        Me.DirectionRight = New System.Windows.Forms.RadioButton
        Me.DirectionLeft = New System.Windows.Forms.RadioButton
        Me.DirectionDown = New System.Windows.Forms.RadioButton
        Me.DirectionUp = New System.Windows.Forms.RadioButton
        Me.RotationAnalyserStop = New System.Windows.Forms.Button
        Me.RotationAnalyserSave = New System.Windows.Forms.Button
        Me.RotationAnalyserStart = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TestModeManualRadio = New System.Windows.Forms.RadioButton
        Me.TestModeAutoRadio = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.TestResultsAveragePWMLabel = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TestResultsMinPWMPositionLabel = New System.Windows.Forms.Label
        Me.TestResultsMinPWMLabel = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.TestResultsMaxPWMPositionLabel = New System.Windows.Forms.Label
        Me.TestResultsMaxPWMLabel = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PWMLabel = New System.Windows.Forms.Label
        Me.ReadingPositionLabel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PositionReadingTitleLabel = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.SpeedTrackBar = New System.Windows.Forms.TrackBar
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.RotationAnalyserReport = New System.Windows.Forms.RichTextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.MICTesterStatusBar = New System.Windows.Forms.StatusStrip
        Me.MICTesterStatusBarLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.SpeedTrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SpeedTrackBar.Maximum = 100
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MICTesterStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'RotationAnalyserGraph
        '
        Me.RotationAnalyserGraph.Location = New System.Drawing.Point(10, 20)
        Me.RotationAnalyserGraph.Name = "RotationAnalyserGraph"
        Me.RotationAnalyserGraph.ScrollGrace = 0
        Me.RotationAnalyserGraph.ScrollMaxX = 0
        Me.RotationAnalyserGraph.ScrollMaxY = 0
        Me.RotationAnalyserGraph.ScrollMaxY2 = 0
        Me.RotationAnalyserGraph.ScrollMinX = 0
        Me.RotationAnalyserGraph.ScrollMinY = 0
        Me.RotationAnalyserGraph.ScrollMinY2 = 0
        Me.RotationAnalyserGraph.Size = New System.Drawing.Size(590, 300)
        Me.RotationAnalyserGraph.TabIndex = 0
        '
        'SpeedLabel
        '
        Me.SpeedLabel.Location = New System.Drawing.Point(75, 40)
        Me.SpeedLabel.Name = "SpeedLabel"
        Me.SpeedLabel.Size = New System.Drawing.Size(40, 15)
        Me.SpeedLabel.TabIndex = 23
        Me.SpeedLabel.Text = "50%"
        Me.SpeedLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(30, 40)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(50, 15)
        Me.Label66.TabIndex = 21
        Me.Label66.Text = "Speed"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Duration2min)
        Me.GroupBox4.Controls.Add(Me.Duration20s)
        Me.GroupBox4.Controls.Add(Me.Duration10s)
        Me.GroupBox4.Controls.Add(Me.Duration1min)
        Me.GroupBox4.Location = New System.Drawing.Point(194, 425)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(135, 55)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Duration"
        '
        'Duration2min
        '
        Me.Duration2min.AutoSize = True
        Me.Duration2min.Location = New System.Drawing.Point(75, 30)
        Me.Duration2min.Name = "Duration2min"
        Me.Duration2min.Size = New System.Drawing.Size(50, 17)
        Me.Duration2min.TabIndex = 8
        Me.Duration2min.Text = "2 min"
        Me.Duration2min.UseVisualStyleBackColor = True
        '
        'Duration20s
        '
        Me.Duration20s.AutoSize = True
        Me.Duration20s.Checked = True
        Me.Duration20s.Location = New System.Drawing.Point(15, 30)
        Me.Duration20s.Name = "Duration20s"
        Me.Duration20s.Size = New System.Drawing.Size(45, 17)
        Me.Duration20s.TabIndex = 7
        Me.Duration20s.TabStop = True
        Me.Duration20s.Text = "20 s"
        Me.Duration20s.UseVisualStyleBackColor = True
        '
        'Duration10s
        '
        Me.Duration10s.AutoSize = True
        Me.Duration10s.Location = New System.Drawing.Point(15, 15)
        Me.Duration10s.Name = "Duration10s"
        Me.Duration10s.Size = New System.Drawing.Size(45, 17)
        Me.Duration10s.TabIndex = 6
        Me.Duration10s.Text = "10 s"
        Me.Duration10s.UseVisualStyleBackColor = True
        '
        'Duration1min
        '
        Me.Duration1min.AutoSize = True
        Me.Duration1min.Location = New System.Drawing.Point(75, 15)
        Me.Duration1min.Name = "Duration1min"
        Me.Duration1min.Size = New System.Drawing.Size(50, 17)
        Me.Duration1min.TabIndex = 5
        Me.Duration1min.Text = "1 min"
        Me.Duration1min.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DirectionUpDown)
        Me.GroupBox2.Controls.Add(Me.DirectionLeftRight)
        Me.GroupBox2.Controls.Add(Me.DirectionRight)
        Me.GroupBox2.Controls.Add(Me.DirectionLeft)
        Me.GroupBox2.Controls.Add(Me.DirectionDown)
        Me.GroupBox2.Controls.Add(Me.DirectionUp)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 405)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(170, 75)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Direction"
        '
        'DirectionUpDown
        '
        Me.DirectionUpDown.AutoSize = True
        Me.DirectionUpDown.Location = New System.Drawing.Point(85, 50)
        Me.DirectionUpDown.Name = "DirectionUpDown"
        Me.DirectionUpDown.Size = New System.Drawing.Size(79, 17)
        Me.DirectionUpDown.TabIndex = 5
        Me.DirectionUpDown.Text = "Up + Down"
        Me.DirectionUpDown.UseVisualStyleBackColor = True
        '
        'DirectionLeftRight
        '
        Me.DirectionLeftRight.AutoSize = True
        Me.DirectionLeftRight.Location = New System.Drawing.Point(85, 35)
        Me.DirectionLeftRight.Name = "DirectionLeftRight"
        Me.DirectionLeftRight.Size = New System.Drawing.Size(80, 17)
        Me.DirectionLeftRight.TabIndex = 4
        Me.DirectionLeftRight.Text = "Left + Right"
        Me.DirectionLeftRight.UseVisualStyleBackColor = True
        '
        'DirectionRight
        '
        Me.DirectionRight.AutoSize = True
        Me.DirectionRight.Location = New System.Drawing.Point(10, 35)
        Me.DirectionRight.Name = "DirectionRight"
        Me.DirectionRight.Size = New System.Drawing.Size(50, 17)
        Me.DirectionRight.TabIndex = 3
        Me.DirectionRight.Text = "Right"
        Me.DirectionRight.UseVisualStyleBackColor = True
        '
        'DirectionLeft
        '
        Me.DirectionLeft.AutoSize = True
        Me.DirectionLeft.Checked = True
        Me.DirectionLeft.Location = New System.Drawing.Point(10, 20)
        Me.DirectionLeft.Name = "DirectionLeft"
        Me.DirectionLeft.Size = New System.Drawing.Size(43, 17)
        Me.DirectionLeft.TabIndex = 2
        Me.DirectionLeft.TabStop = True
        Me.DirectionLeft.Text = "Left"
        Me.DirectionLeft.UseVisualStyleBackColor = True
        '
        'DirectionDown
        '
        Me.DirectionDown.AutoSize = True
        Me.DirectionDown.Location = New System.Drawing.Point(85, 20)
        Me.DirectionDown.Name = "DirectionDown"
        Me.DirectionDown.Size = New System.Drawing.Size(53, 17)
        Me.DirectionDown.TabIndex = 1
        Me.DirectionDown.Text = "Down"
        Me.DirectionDown.UseVisualStyleBackColor = True
        '
        'DirectionUp
        '
        Me.DirectionUp.AutoSize = True
        Me.DirectionUp.Location = New System.Drawing.Point(10, 50)
        Me.DirectionUp.Name = "DirectionUp"
        Me.DirectionUp.Size = New System.Drawing.Size(39, 17)
        Me.DirectionUp.TabIndex = 0
        Me.DirectionUp.Text = "Up"
        Me.DirectionUp.UseVisualStyleBackColor = True
        '
        'RotationAnalyserStop
        '
        Me.RotationAnalyserStop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RotationAnalyserStop.Location = New System.Drawing.Point(10, 45)
        Me.RotationAnalyserStop.Name = "RotationAnalyserStop"
        Me.RotationAnalyserStop.Size = New System.Drawing.Size(100, 23)
        Me.RotationAnalyserStop.TabIndex = 27
        Me.RotationAnalyserStop.Text = "Stop"
        Me.RotationAnalyserStop.UseVisualStyleBackColor = False
        '
        'RotationAnalyserSave
        '
        Me.RotationAnalyserSave.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RotationAnalyserSave.Location = New System.Drawing.Point(10, 80)
        Me.RotationAnalyserSave.Name = "RotationAnalyserSave"
        Me.RotationAnalyserSave.Size = New System.Drawing.Size(100, 23)
        Me.RotationAnalyserSave.TabIndex = 25
        Me.RotationAnalyserSave.Text = "Save Results"
        Me.RotationAnalyserSave.UseVisualStyleBackColor = False
        '
        'RotationAnalyserStart
        '
        Me.RotationAnalyserStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RotationAnalyserStart.Location = New System.Drawing.Point(10, 20)
        Me.RotationAnalyserStart.Name = "RotationAnalyserStart"
        Me.RotationAnalyserStart.Size = New System.Drawing.Size(100, 23)
        Me.RotationAnalyserStart.TabIndex = 24
        Me.RotationAnalyserStart.Text = "Start"
        Me.RotationAnalyserStart.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TestModeManualRadio)
        Me.GroupBox1.Controls.Add(Me.TestModeAutoRadio)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 355)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(170, 45)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Test Mode"
        '
        'TestModeManualRadio
        '
        Me.TestModeManualRadio.AutoSize = True
        Me.TestModeManualRadio.Location = New System.Drawing.Point(85, 20)
        Me.TestModeManualRadio.Name = "TestModeManualRadio"
        Me.TestModeManualRadio.Size = New System.Drawing.Size(84, 17)
        Me.TestModeManualRadio.TabIndex = 1
        Me.TestModeManualRadio.TabStop = True
        Me.TestModeManualRadio.Text = "Manual Test"
        Me.TestModeManualRadio.UseVisualStyleBackColor = True
        '
        'TestModeAutoRadio
        '
        Me.TestModeAutoRadio.AutoSize = True
        Me.TestModeAutoRadio.Checked = True
        Me.TestModeAutoRadio.Location = New System.Drawing.Point(10, 20)
        Me.TestModeAutoRadio.Name = "TestModeAutoRadio"
        Me.TestModeAutoRadio.Size = New System.Drawing.Size(71, 17)
        Me.TestModeAutoRadio.TabIndex = 0
        Me.TestModeAutoRadio.TabStop = True
        Me.TestModeAutoRadio.Text = "Auto Test"
        Me.TestModeAutoRadio.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.TestResultsAveragePWMLabel)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.TestResultsMinPWMPositionLabel)
        Me.GroupBox6.Controls.Add(Me.TestResultsMinPWMLabel)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.TestResultsMaxPWMPositionLabel)
        Me.GroupBox6.Controls.Add(Me.TestResultsMaxPWMLabel)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Location = New System.Drawing.Point(469, 330)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(130, 100)
        Me.GroupBox6.TabIndex = 29
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Test Results"
        '
        'TestResultsAveragePWMLabel
        '
        Me.TestResultsAveragePWMLabel.AutoSize = True
        Me.TestResultsAveragePWMLabel.Location = New System.Drawing.Point(85, 80)
        Me.TestResultsAveragePWMLabel.Name = "TestResultsAveragePWMLabel"
        Me.TestResultsAveragePWMLabel.Size = New System.Drawing.Size(19, 13)
        Me.TestResultsAveragePWMLabel.TabIndex = 45
        Me.TestResultsAveragePWMLabel.Text = ": 0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Average PWM"
        '
        'TestResultsMinPWMPositionLabel
        '
        Me.TestResultsMinPWMPositionLabel.AutoSize = True
        Me.TestResultsMinPWMPositionLabel.Location = New System.Drawing.Point(85, 65)
        Me.TestResultsMinPWMPositionLabel.Name = "TestResultsMinPWMPositionLabel"
        Me.TestResultsMinPWMPositionLabel.Size = New System.Drawing.Size(19, 13)
        Me.TestResultsMinPWMPositionLabel.TabIndex = 43
        Me.TestResultsMinPWMPositionLabel.Text = ": 0"
        '
        'TestResultsMinPWMLabel
        '
        Me.TestResultsMinPWMLabel.AutoSize = True
        Me.TestResultsMinPWMLabel.Location = New System.Drawing.Point(85, 50)
        Me.TestResultsMinPWMLabel.Name = "TestResultsMinPWMLabel"
        Me.TestResultsMinPWMLabel.Size = New System.Drawing.Size(19, 13)
        Me.TestResultsMinPWMLabel.TabIndex = 42
        Me.TestResultsMinPWMLabel.Text = ": 0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "at Position"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Min PWM"
        '
        'TestResultsMaxPWMPositionLabel
        '
        Me.TestResultsMaxPWMPositionLabel.AutoSize = True
        Me.TestResultsMaxPWMPositionLabel.Location = New System.Drawing.Point(85, 35)
        Me.TestResultsMaxPWMPositionLabel.Name = "TestResultsMaxPWMPositionLabel"
        Me.TestResultsMaxPWMPositionLabel.Size = New System.Drawing.Size(19, 13)
        Me.TestResultsMaxPWMPositionLabel.TabIndex = 39
        Me.TestResultsMaxPWMPositionLabel.Text = ": 0"
        '
        'TestResultsMaxPWMLabel
        '
        Me.TestResultsMaxPWMLabel.AutoSize = True
        Me.TestResultsMaxPWMLabel.Location = New System.Drawing.Point(85, 20)
        Me.TestResultsMaxPWMLabel.Name = "TestResultsMaxPWMLabel"
        Me.TestResultsMaxPWMLabel.Size = New System.Drawing.Size(19, 13)
        Me.TestResultsMaxPWMLabel.TabIndex = 38
        Me.TestResultsMaxPWMLabel.Text = ": 0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "at Position"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Max PWM"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PWMLabel)
        Me.GroupBox5.Controls.Add(Me.ReadingPositionLabel)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.PositionReadingTitleLabel)
        Me.GroupBox5.Location = New System.Drawing.Point(469, 435)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(130, 50)
        Me.GroupBox5.TabIndex = 28
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Mouse Point Values"
        '
        'PWMLabel
        '
        Me.PWMLabel.AutoSize = True
        Me.PWMLabel.Location = New System.Drawing.Point(85, 30)
        Me.PWMLabel.Name = "PWMLabel"
        Me.PWMLabel.Size = New System.Drawing.Size(19, 13)
        Me.PWMLabel.TabIndex = 35
        Me.PWMLabel.Text = ": 0"
        '
        'ReadingPositionLabel
        '
        Me.ReadingPositionLabel.AutoSize = True
        Me.ReadingPositionLabel.Location = New System.Drawing.Point(85, 15)
        Me.ReadingPositionLabel.Name = "ReadingPositionLabel"
        Me.ReadingPositionLabel.Size = New System.Drawing.Size(19, 13)
        Me.ReadingPositionLabel.TabIndex = 34
        Me.ReadingPositionLabel.Text = ": 0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "PWM"
        '
        'PositionReadingTitleLabel
        '
        Me.PositionReadingTitleLabel.AutoSize = True
        Me.PositionReadingTitleLabel.Location = New System.Drawing.Point(10, 15)
        Me.PositionReadingTitleLabel.Name = "PositionReadingTitleLabel"
        Me.PositionReadingTitleLabel.Size = New System.Drawing.Size(47, 13)
        Me.PositionReadingTitleLabel.TabIndex = 32
        Me.PositionReadingTitleLabel.Text = "Reading"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.SpeedTrackBar)
        Me.GroupBox7.Controls.Add(Me.Label66)
        Me.GroupBox7.Controls.Add(Me.SpeedLabel)
        Me.GroupBox7.Location = New System.Drawing.Point(194, 355)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(135, 60)
        Me.GroupBox7.TabIndex = 33
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Speed"
        '
        'SpeedTrackBar
        '
        Me.SpeedTrackBar.AutoSize = False
        Me.SpeedTrackBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.SpeedTrackBar.Location = New System.Drawing.Point(5, 15)
        Me.SpeedTrackBar.Minimum = 1
        Me.SpeedTrackBar.Name = "SpeedTrackBar"
        Me.SpeedTrackBar.Size = New System.Drawing.Size(125, 20)
        Me.SpeedTrackBar.TabIndex = 34
        Me.SpeedTrackBar.TickFrequency = 5
        Me.SpeedTrackBar.Value = 50
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RotationAnalyserStart)
        Me.GroupBox8.Controls.Add(Me.RotationAnalyserStop)
        Me.GroupBox8.Controls.Add(Me.RotationAnalyserSave)
        Me.GroupBox8.Location = New System.Drawing.Point(339, 355)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(120, 110)
        Me.GroupBox8.TabIndex = 34
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Test Controls"
        '
        'RotationAnalyserReport
        '
        Me.RotationAnalyserReport.Location = New System.Drawing.Point(625, 245)
        Me.RotationAnalyserReport.Name = "RotationAnalyserReport"
        Me.RotationAnalyserReport.Size = New System.Drawing.Size(85, 20)
        Me.RotationAnalyserReport.TabIndex = 35
        Me.RotationAnalyserReport.Text = ""
        Me.RotationAnalyserReport.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.MICTesterStatusBar)
        Me.GroupBox3.Controls.Add(Me.RotationAnalyserGraph)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBox8)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(610, 520)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Rotation Analyser"
        '
        'MICTesterStatusBar
        '
        Me.MICTesterStatusBar.BackColor = System.Drawing.Color.White
        Me.MICTesterStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MICTesterStatusBarLabel})
        Me.MICTesterStatusBar.Location = New System.Drawing.Point(3, 495)
        Me.MICTesterStatusBar.Name = "MICTesterStatusBar"
        Me.MICTesterStatusBar.Size = New System.Drawing.Size(604, 22)
        Me.MICTesterStatusBar.TabIndex = 35
        Me.MICTesterStatusBar.Text = "StatusStrip1"
        '
        'MICTesterStatusBarLabel
        '
        Me.MICTesterStatusBarLabel.Name = "MICTesterStatusBarLabel"
        Me.MICTesterStatusBarLabel.Size = New System.Drawing.Size(102, 17)
        Me.MICTesterStatusBarLabel.Text = "Ready to Start Test"
        '
        'RotationAnalyser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.RotationAnalyserReport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "RotationAnalyser"
        Me.Text = "Rotation Analyser"
        Me.TopMost = True
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.SpeedTrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MICTesterStatusBar.ResumeLayout(False)
        Me.MICTesterStatusBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RotationAnalyserGraph As ZedGraph.ZedGraphControl
    Friend WithEvents SpeedLabel As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents RotationAnalyserSave As System.Windows.Forms.Button
    Friend WithEvents RotationAnalyserStart As System.Windows.Forms.Button
    Friend WithEvents RotationAnalyserStop As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Duration20s As System.Windows.Forms.RadioButton
    Friend WithEvents Duration10s As System.Windows.Forms.RadioButton
    Friend WithEvents Duration1min As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DirectionRight As System.Windows.Forms.RadioButton
    Friend WithEvents DirectionLeft As System.Windows.Forms.RadioButton
    Friend WithEvents DirectionDown As System.Windows.Forms.RadioButton
    Friend WithEvents DirectionUp As System.Windows.Forms.RadioButton
    Friend WithEvents Duration2min As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TestResultsAveragePWMLabel As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TestResultsMinPWMPositionLabel As System.Windows.Forms.Label
    Friend WithEvents TestResultsMinPWMLabel As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TestResultsMaxPWMPositionLabel As System.Windows.Forms.Label
    Friend WithEvents TestResultsMaxPWMLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents PWMLabel As System.Windows.Forms.Label
    Friend WithEvents ReadingPositionLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PositionReadingTitleLabel As System.Windows.Forms.Label
    Friend WithEvents DirectionLeftRight As System.Windows.Forms.RadioButton
    Friend WithEvents DirectionUpDown As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TestModeManualRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TestModeAutoRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents SpeedTrackBar As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents RotationAnalyserReport As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MICTesterStatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents MICTesterStatusBarLabel As System.Windows.Forms.ToolStripStatusLabel
End Class
