<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class MotorTestMain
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
        Me.GroupBox81 = New System.Windows.Forms.GroupBox
        Me.MotorTestMousePointPSULabel = New System.Windows.Forms.Label
        Me.MotorTestMousePointPositionLabel = New System.Windows.Forms.Label
        Me.MotorTestMousePointPWMLabel = New System.Windows.Forms.Label
        Me.MotorTestMousePointReadingLabel = New System.Windows.Forms.Label
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.MotorTestGraphPane = New ZedGraph.ZedGraphControl
        Me.GroupBox82 = New System.Windows.Forms.GroupBox
        Me.MotorTestSubControlButton = New System.Windows.Forms.Button
        Me.MotorTestSaveData = New System.Windows.Forms.Button
        Me.MotorTestResetMeasurementsButton = New System.Windows.Forms.Button
        Me.MotorTestStartButton = New System.Windows.Forms.Button
        Me.MotorTestStopTestButton = New System.Windows.Forms.Button
        Me.MotorTestClearButton = New System.Windows.Forms.Button
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.MotorTestAverageTiltPWM = New System.Windows.Forms.Label
        Me.MotorTestMaxTiltPWM = New System.Windows.Forms.Label
        Me.MotorTestMinTiltPWM = New System.Windows.Forms.Label
        Me.TiltSpeedLabel = New System.Windows.Forms.Label
        Me.TiltPWMLabel = New System.Windows.Forms.Label
        Me.TiltPosLabel = New System.Windows.Forms.Label
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.MotorTestAveragePanPWM = New System.Windows.Forms.Label
        Me.MotorTestMaxPanPWM = New System.Windows.Forms.Label
        Me.MotorTestMinPanPWM = New System.Windows.Forms.Label
        Me.PanSpeedLabel = New System.Windows.Forms.Label
        Me.PanPWMLabel = New System.Windows.Forms.Label
        Me.PanPosLabel = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PSULevelLabel = New System.Windows.Forms.Label
        Me.ControlsPanel = New System.Windows.Forms.Panel
        Me.PotTestTimer = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox81.SuspendLayout()
        Me.GroupBox82.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox81
        '
        Me.GroupBox81.Controls.Add(Me.MotorTestMousePointPSULabel)
        Me.GroupBox81.Controls.Add(Me.MotorTestMousePointPositionLabel)
        Me.GroupBox81.Controls.Add(Me.MotorTestMousePointPWMLabel)
        Me.GroupBox81.Controls.Add(Me.MotorTestMousePointReadingLabel)
        Me.GroupBox81.Controls.Add(Me.Label93)
        Me.GroupBox81.Controls.Add(Me.Label94)
        Me.GroupBox81.Controls.Add(Me.Label92)
        Me.GroupBox81.Controls.Add(Me.Label91)
        Me.GroupBox81.Location = New System.Drawing.Point(390, 455)
        Me.GroupBox81.Name = "GroupBox81"
        Me.GroupBox81.Size = New System.Drawing.Size(200, 55)
        Me.GroupBox81.TabIndex = 9
        Me.GroupBox81.TabStop = False
        Me.GroupBox81.Text = "Mouse Point Values"
        '
        'MotorTestMousePointPSULabel
        '
        Me.MotorTestMousePointPSULabel.AutoSize = True
        Me.MotorTestMousePointPSULabel.Location = New System.Drawing.Point(155, 35)
        Me.MotorTestMousePointPSULabel.Name = "MotorTestMousePointPSULabel"
        Me.MotorTestMousePointPSULabel.Size = New System.Drawing.Size(19, 13)
        Me.MotorTestMousePointPSULabel.TabIndex = 7
        Me.MotorTestMousePointPSULabel.Text = ": 0"
        '
        'MotorTestMousePointPositionLabel
        '
        Me.MotorTestMousePointPositionLabel.AutoSize = True
        Me.MotorTestMousePointPositionLabel.Location = New System.Drawing.Point(155, 20)
        Me.MotorTestMousePointPositionLabel.Name = "MotorTestMousePointPositionLabel"
        Me.MotorTestMousePointPositionLabel.Size = New System.Drawing.Size(19, 13)
        Me.MotorTestMousePointPositionLabel.TabIndex = 6
        Me.MotorTestMousePointPositionLabel.Text = ": 0"
        '
        'MotorTestMousePointPWMLabel
        '
        Me.MotorTestMousePointPWMLabel.AutoSize = True
        Me.MotorTestMousePointPWMLabel.Location = New System.Drawing.Point(55, 35)
        Me.MotorTestMousePointPWMLabel.Name = "MotorTestMousePointPWMLabel"
        Me.MotorTestMousePointPWMLabel.Size = New System.Drawing.Size(19, 13)
        Me.MotorTestMousePointPWMLabel.TabIndex = 5
        Me.MotorTestMousePointPWMLabel.Text = ": 0"
        '
        'MotorTestMousePointReadingLabel
        '
        Me.MotorTestMousePointReadingLabel.AutoSize = True
        Me.MotorTestMousePointReadingLabel.Location = New System.Drawing.Point(55, 20)
        Me.MotorTestMousePointReadingLabel.Name = "MotorTestMousePointReadingLabel"
        Me.MotorTestMousePointReadingLabel.Size = New System.Drawing.Size(19, 13)
        Me.MotorTestMousePointReadingLabel.TabIndex = 4
        Me.MotorTestMousePointReadingLabel.Text = ": 0"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(110, 35)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(29, 13)
        Me.Label93.TabIndex = 3
        Me.Label93.Text = "PSU"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(110, 20)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(44, 13)
        Me.Label94.TabIndex = 2
        Me.Label94.Text = "Position"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(10, 35)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(34, 13)
        Me.Label92.TabIndex = 1
        Me.Label92.Text = "PWM"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(10, 20)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(47, 13)
        Me.Label91.TabIndex = 0
        Me.Label91.Text = "Reading"
        '
        'MotorTestGraphPane
        '
        Me.MotorTestGraphPane.Location = New System.Drawing.Point(5, 15)
        Me.MotorTestGraphPane.Name = "MotorTestGraphPane"
        Me.MotorTestGraphPane.ScrollGrace = 0
        Me.MotorTestGraphPane.ScrollMaxX = 0
        Me.MotorTestGraphPane.ScrollMaxY = 0
        Me.MotorTestGraphPane.ScrollMaxY2 = 0
        Me.MotorTestGraphPane.ScrollMinX = 0
        Me.MotorTestGraphPane.ScrollMinY = 0
        Me.MotorTestGraphPane.ScrollMinY2 = 0
        Me.MotorTestGraphPane.Size = New System.Drawing.Size(590, 290)
        Me.MotorTestGraphPane.TabIndex = 8
        '
        'GroupBox82
        '
        Me.GroupBox82.Controls.Add(Me.MotorTestSubControlButton)
        Me.GroupBox82.Controls.Add(Me.MotorTestSaveData)
        Me.GroupBox82.Controls.Add(Me.MotorTestResetMeasurementsButton)
        Me.GroupBox82.Controls.Add(Me.MotorTestStartButton)
        Me.GroupBox82.Controls.Add(Me.MotorTestStopTestButton)
        Me.GroupBox82.Controls.Add(Me.MotorTestClearButton)
        Me.GroupBox82.Location = New System.Drawing.Point(215, 310)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(160, 160)
        Me.GroupBox82.TabIndex = 10
        Me.GroupBox82.TabStop = False
        Me.GroupBox82.Text = "Motor Test Controls"
        '
        'MotorTestSubControlButton
        '
        Me.MotorTestSubControlButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestSubControlButton.Location = New System.Drawing.Point(10, 130)
        Me.MotorTestSubControlButton.Name = "MotorTestSubControlButton"
        Me.MotorTestSubControlButton.Size = New System.Drawing.Size(145, 23)
        Me.MotorTestSubControlButton.TabIndex = 6
        Me.MotorTestSubControlButton.Text = "Plot Settings"
        Me.MotorTestSubControlButton.UseVisualStyleBackColor = False
        '
        'MotorTestSaveData
        '
        Me.MotorTestSaveData.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestSaveData.Location = New System.Drawing.Point(10, 75)
        Me.MotorTestSaveData.Name = "MotorTestSaveData"
        Me.MotorTestSaveData.Size = New System.Drawing.Size(145, 23)
        Me.MotorTestSaveData.TabIndex = 4
        Me.MotorTestSaveData.Text = "Save Plot"
        Me.MotorTestSaveData.UseVisualStyleBackColor = False
        '
        'MotorTestResetMeasurementsButton
        '
        Me.MotorTestResetMeasurementsButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestResetMeasurementsButton.Location = New System.Drawing.Point(10, 105)
        Me.MotorTestResetMeasurementsButton.Name = "MotorTestResetMeasurementsButton"
        Me.MotorTestResetMeasurementsButton.Size = New System.Drawing.Size(145, 23)
        Me.MotorTestResetMeasurementsButton.TabIndex = 3
        Me.MotorTestResetMeasurementsButton.Text = "Reset Measurements"
        Me.MotorTestResetMeasurementsButton.UseVisualStyleBackColor = False
        '
        'MotorTestStartButton
        '
        Me.MotorTestStartButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestStartButton.Location = New System.Drawing.Point(10, 20)
        Me.MotorTestStartButton.Name = "MotorTestStartButton"
        Me.MotorTestStartButton.Size = New System.Drawing.Size(70, 23)
        Me.MotorTestStartButton.TabIndex = 0
        Me.MotorTestStartButton.Text = "Start"
        Me.MotorTestStartButton.UseVisualStyleBackColor = False
        '
        'MotorTestStopTestButton
        '
        Me.MotorTestStopTestButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestStopTestButton.Location = New System.Drawing.Point(85, 20)
        Me.MotorTestStopTestButton.Name = "MotorTestStopTestButton"
        Me.MotorTestStopTestButton.Size = New System.Drawing.Size(70, 23)
        Me.MotorTestStopTestButton.TabIndex = 1
        Me.MotorTestStopTestButton.Text = "Stop"
        Me.MotorTestStopTestButton.UseVisualStyleBackColor = False
        '
        'MotorTestClearButton
        '
        Me.MotorTestClearButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MotorTestClearButton.Location = New System.Drawing.Point(10, 50)
        Me.MotorTestClearButton.Name = "MotorTestClearButton"
        Me.MotorTestClearButton.Size = New System.Drawing.Size(145, 23)
        Me.MotorTestClearButton.TabIndex = 2
        Me.MotorTestClearButton.Text = "Clear Trace"
        Me.MotorTestClearButton.UseVisualStyleBackColor = False
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label85)
        Me.GroupBox19.Controls.Add(Me.Label86)
        Me.GroupBox19.Controls.Add(Me.Label87)
        Me.GroupBox19.Controls.Add(Me.Label79)
        Me.GroupBox19.Controls.Add(Me.Label77)
        Me.GroupBox19.Controls.Add(Me.Label75)
        Me.GroupBox19.Controls.Add(Me.MotorTestAverageTiltPWM)
        Me.GroupBox19.Controls.Add(Me.MotorTestMaxTiltPWM)
        Me.GroupBox19.Controls.Add(Me.MotorTestMinTiltPWM)
        Me.GroupBox19.Controls.Add(Me.TiltSpeedLabel)
        Me.GroupBox19.Controls.Add(Me.TiltPWMLabel)
        Me.GroupBox19.Controls.Add(Me.TiltPosLabel)
        Me.GroupBox19.Location = New System.Drawing.Point(495, 310)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(95, 120)
        Me.GroupBox19.TabIndex = 12
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Tilt Readings"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(5, 50)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(38, 13)
        Me.Label85.TabIndex = 20
        Me.Label85.Text = "Speed"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(5, 35)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(34, 13)
        Me.Label86.TabIndex = 19
        Me.Label86.Text = "PWM"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(5, 20)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(25, 13)
        Me.Label87.TabIndex = 18
        Me.Label87.Text = "Pos"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(5, 100)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(47, 13)
        Me.Label79.TabIndex = 17
        Me.Label79.Text = "Average"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(5, 85)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(27, 13)
        Me.Label77.TabIndex = 16
        Me.Label77.Text = "Max"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(5, 70)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(24, 13)
        Me.Label75.TabIndex = 15
        Me.Label75.Text = "Min"
        '
        'MotorTestAverageTiltPWM
        '
        Me.MotorTestAverageTiltPWM.AutoSize = True
        Me.MotorTestAverageTiltPWM.ForeColor = System.Drawing.Color.Orange
        Me.MotorTestAverageTiltPWM.Location = New System.Drawing.Point(60, 100)
        Me.MotorTestAverageTiltPWM.Name = "MotorTestAverageTiltPWM"
        Me.MotorTestAverageTiltPWM.Size = New System.Drawing.Size(13, 13)
        Me.MotorTestAverageTiltPWM.TabIndex = 14
        Me.MotorTestAverageTiltPWM.Text = "0"
        '
        'MotorTestMaxTiltPWM
        '
        Me.MotorTestMaxTiltPWM.AutoSize = True
        Me.MotorTestMaxTiltPWM.ForeColor = System.Drawing.Color.Red
        Me.MotorTestMaxTiltPWM.Location = New System.Drawing.Point(60, 85)
        Me.MotorTestMaxTiltPWM.Name = "MotorTestMaxTiltPWM"
        Me.MotorTestMaxTiltPWM.Size = New System.Drawing.Size(13, 13)
        Me.MotorTestMaxTiltPWM.TabIndex = 13
        Me.MotorTestMaxTiltPWM.Text = "0"
        '
        'MotorTestMinTiltPWM
        '
        Me.MotorTestMinTiltPWM.AutoSize = True
        Me.MotorTestMinTiltPWM.ForeColor = System.Drawing.Color.Maroon
        Me.MotorTestMinTiltPWM.Location = New System.Drawing.Point(60, 70)
        Me.MotorTestMinTiltPWM.Name = "MotorTestMinTiltPWM"
        Me.MotorTestMinTiltPWM.Size = New System.Drawing.Size(13, 13)
        Me.MotorTestMinTiltPWM.TabIndex = 12
        Me.MotorTestMinTiltPWM.Text = "0"
        '
        'TiltSpeedLabel
        '
        Me.TiltSpeedLabel.AutoSize = True
        Me.TiltSpeedLabel.Location = New System.Drawing.Point(60, 50)
        Me.TiltSpeedLabel.Name = "TiltSpeedLabel"
        Me.TiltSpeedLabel.Size = New System.Drawing.Size(13, 13)
        Me.TiltSpeedLabel.TabIndex = 2
        Me.TiltSpeedLabel.Text = "0"
        '
        'TiltPWMLabel
        '
        Me.TiltPWMLabel.AutoSize = True
        Me.TiltPWMLabel.ForeColor = System.Drawing.Color.LimeGreen
        Me.TiltPWMLabel.Location = New System.Drawing.Point(60, 35)
        Me.TiltPWMLabel.Name = "TiltPWMLabel"
        Me.TiltPWMLabel.Size = New System.Drawing.Size(13, 13)
        Me.TiltPWMLabel.TabIndex = 1
        Me.TiltPWMLabel.Text = "0"
        '
        'TiltPosLabel
        '
        Me.TiltPosLabel.AutoSize = True
        Me.TiltPosLabel.ForeColor = System.Drawing.Color.Peru
        Me.TiltPosLabel.Location = New System.Drawing.Point(60, 20)
        Me.TiltPosLabel.Name = "TiltPosLabel"
        Me.TiltPosLabel.Size = New System.Drawing.Size(13, 13)
        Me.TiltPosLabel.TabIndex = 0
        Me.TiltPosLabel.Text = "0"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label88)
        Me.GroupBox18.Controls.Add(Me.Label89)
        Me.GroupBox18.Controls.Add(Me.Label90)
        Me.GroupBox18.Controls.Add(Me.Label80)
        Me.GroupBox18.Controls.Add(Me.Label81)
        Me.GroupBox18.Controls.Add(Me.Label82)
        Me.GroupBox18.Controls.Add(Me.MotorTestAveragePanPWM)
        Me.GroupBox18.Controls.Add(Me.MotorTestMaxPanPWM)
        Me.GroupBox18.Controls.Add(Me.MotorTestMinPanPWM)
        Me.GroupBox18.Controls.Add(Me.PanSpeedLabel)
        Me.GroupBox18.Controls.Add(Me.PanPWMLabel)
        Me.GroupBox18.Controls.Add(Me.PanPosLabel)
        Me.GroupBox18.Location = New System.Drawing.Point(390, 310)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(95, 120)
        Me.GroupBox18.TabIndex = 11
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Pan Readings"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(10, 50)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(38, 13)
        Me.Label88.TabIndex = 23
        Me.Label88.Text = "Speed"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(10, 35)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(34, 13)
        Me.Label89.TabIndex = 22
        Me.Label89.Text = "PWM"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(10, 20)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(25, 13)
        Me.Label90.TabIndex = 21
        Me.Label90.Text = "Pos"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(10, 100)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(47, 13)
        Me.Label80.TabIndex = 17
        Me.Label80.Text = "Average"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(10, 85)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(27, 13)
        Me.Label81.TabIndex = 16
        Me.Label81.Text = "Max"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(10, 70)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(24, 13)
        Me.Label82.TabIndex = 15
        Me.Label82.Text = "Min"
        '
        'MotorTestAveragePanPWM
        '
        Me.MotorTestAveragePanPWM.AutoSize = True
        Me.MotorTestAveragePanPWM.ForeColor = System.Drawing.Color.Orange
        Me.MotorTestAveragePanPWM.Location = New System.Drawing.Point(60, 100)
        Me.MotorTestAveragePanPWM.Name = "MotorTestAveragePanPWM"
        Me.MotorTestAveragePanPWM.Size = New System.Drawing.Size(13, 13)
        Me.MotorTestAveragePanPWM.TabIndex = 14
        Me.MotorTestAveragePanPWM.Text = "0"
        '
        'MotorTestMaxPanPWM
        '
        Me.MotorTestMaxPanPWM.AutoSize = True
        Me.MotorTestMaxPanPWM.ForeColor = System.Drawing.Color.Red
        Me.MotorTestMaxPanPWM.Location = New System.Drawing.Point(60, 85)
        Me.MotorTestMaxPanPWM.Name = "MotorTestMaxPanPWM"
        Me.MotorTestMaxPanPWM.Size = New System.Drawing.Size(13, 13)
        Me.MotorTestMaxPanPWM.TabIndex = 13
        Me.MotorTestMaxPanPWM.Text = "0"
        '
        'MotorTestMinPanPWM
        '
        Me.MotorTestMinPanPWM.AutoSize = True
        Me.MotorTestMinPanPWM.ForeColor = System.Drawing.Color.Maroon
        Me.MotorTestMinPanPWM.Location = New System.Drawing.Point(60, 70)
        Me.MotorTestMinPanPWM.Name = "MotorTestMinPanPWM"
        Me.MotorTestMinPanPWM.Size = New System.Drawing.Size(13, 13)
        Me.MotorTestMinPanPWM.TabIndex = 12
        Me.MotorTestMinPanPWM.Text = "0"
        '
        'PanSpeedLabel
        '
        Me.PanSpeedLabel.AutoSize = True
        Me.PanSpeedLabel.Location = New System.Drawing.Point(60, 50)
        Me.PanSpeedLabel.Name = "PanSpeedLabel"
        Me.PanSpeedLabel.Size = New System.Drawing.Size(13, 13)
        Me.PanSpeedLabel.TabIndex = 2
        Me.PanSpeedLabel.Text = "0"
        '
        'PanPWMLabel
        '
        Me.PanPWMLabel.AutoSize = True
        Me.PanPWMLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.PanPWMLabel.Location = New System.Drawing.Point(60, 35)
        Me.PanPWMLabel.Name = "PanPWMLabel"
        Me.PanPWMLabel.Size = New System.Drawing.Size(13, 13)
        Me.PanPWMLabel.TabIndex = 1
        Me.PanPWMLabel.Text = "0"
        '
        'PanPosLabel
        '
        Me.PanPosLabel.AutoSize = True
        Me.PanPosLabel.ForeColor = System.Drawing.Color.Gray
        Me.PanPosLabel.Location = New System.Drawing.Point(60, 20)
        Me.PanPosLabel.Name = "PanPosLabel"
        Me.PanPosLabel.Size = New System.Drawing.Size(13, 13)
        Me.PanPosLabel.TabIndex = 0
        Me.PanPosLabel.Text = "0"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.ControlsPanel)
        Me.GroupBox1.Controls.Add(Me.GroupBox81)
        Me.GroupBox1.Controls.Add(Me.MotorTestGraphPane)
        Me.GroupBox1.Controls.Add(Me.GroupBox82)
        Me.GroupBox1.Controls.Add(Me.GroupBox19)
        Me.GroupBox1.Controls.Add(Me.GroupBox18)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(600, 520)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Motor Test"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PSULevelLabel)
        Me.GroupBox2.Location = New System.Drawing.Point(215, 475)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(95, 35)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PSU Level"
        '
        'PSULevelLabel
        '
        Me.PSULevelLabel.Location = New System.Drawing.Point(10, 15)
        Me.PSULevelLabel.Name = "PSULevelLabel"
        Me.PSULevelLabel.Size = New System.Drawing.Size(70, 15)
        Me.PSULevelLabel.TabIndex = 3
        Me.PSULevelLabel.Text = "0.00 V"
        Me.PSULevelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ControlsPanel
        '
        Me.ControlsPanel.Location = New System.Drawing.Point(10, 310)
        Me.ControlsPanel.Name = "ControlsPanel"
        Me.ControlsPanel.Size = New System.Drawing.Size(190, 205)
        Me.ControlsPanel.TabIndex = 13
        '
        'PotTestTimer
        '
        Me.PotTestTimer.Interval = 1
        '
        'MotorTestMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(610, 525)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "MotorTestMain"
        Me.Text = "PotTest"
        Me.GroupBox81.ResumeLayout(False)
        Me.GroupBox81.PerformLayout()
        Me.GroupBox82.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox81 As System.Windows.Forms.GroupBox
    Friend WithEvents MotorTestMousePointPSULabel As System.Windows.Forms.Label
    Friend WithEvents MotorTestMousePointPositionLabel As System.Windows.Forms.Label
    Friend WithEvents MotorTestMousePointPWMLabel As System.Windows.Forms.Label
    Friend WithEvents MotorTestMousePointReadingLabel As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents MotorTestGraphPane As ZedGraph.ZedGraphControl
    Friend WithEvents GroupBox82 As System.Windows.Forms.GroupBox
    Friend WithEvents MotorTestSaveData As System.Windows.Forms.Button
    Friend WithEvents MotorTestResetMeasurementsButton As System.Windows.Forms.Button
    Friend WithEvents MotorTestStartButton As System.Windows.Forms.Button
    Friend WithEvents MotorTestStopTestButton As System.Windows.Forms.Button
    Friend WithEvents MotorTestClearButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents MotorTestAverageTiltPWM As System.Windows.Forms.Label
    Friend WithEvents MotorTestMaxTiltPWM As System.Windows.Forms.Label
    Friend WithEvents MotorTestMinTiltPWM As System.Windows.Forms.Label
    Friend WithEvents TiltSpeedLabel As System.Windows.Forms.Label
    Friend WithEvents TiltPWMLabel As System.Windows.Forms.Label
    Friend WithEvents TiltPosLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents MotorTestAveragePanPWM As System.Windows.Forms.Label
    Friend WithEvents MotorTestMaxPanPWM As System.Windows.Forms.Label
    Friend WithEvents MotorTestMinPanPWM As System.Windows.Forms.Label
    Friend WithEvents PanSpeedLabel As System.Windows.Forms.Label
    Friend WithEvents PanPWMLabel As System.Windows.Forms.Label
    Friend WithEvents PanPosLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MotorTestSubControlButton As System.Windows.Forms.Button
    Friend WithEvents ControlsPanel As System.Windows.Forms.Panel
    Friend WithEvents PotTestTimer As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PSULevelLabel As System.Windows.Forms.Label
End Class
